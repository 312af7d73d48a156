' Derives the retirement date limits and ages for a retirement quote and validates its inputs and
' output, all as shared functions over a GIR_Input or GIR_Output. AllowedDates maps the age at
' commencement to one of three date modes: over 70 gives an immediate start only, 60 to 70 gives a
' min-to-max range, and below 60 gives a retirement date picker. The mode stored on the input then
' drives the minimum and maximum retirement dates, the default Sofort option and the default
' retirement date. SetupReadOnlyProperties stores the limit dates on the input before deriving the
' ages from them, and the validators read those stored dates, so it has to run first whenever the
' start date or birth date changes. Every check returns a ValidationResult whose messages carry a
' field name and a numeric code, and the aggregate checks keep only the first message of each
' failing sub-check.
Imports SyraNor.Quotes.TalriLia.Utility
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.QuariNia.Products.GIR
Imports SyraNor.Quotes.QuariNia.ExtensionMethods

Namespace GIR
    Public Class GIR_Rules

        ''' <summary>
        ''' Compared with the applicationMode app setting in IsCommenceDateInRange; when they match,
        ''' a policy start up to three months in the past is accepted.
        ''' </summary>
        Private Const MODE_INTERNAL As String = "IRE01"

        Public Const GIR_ID_DATA_INPUT_OPTION As Integer = 1160
        ''' <summary>
        ''' Floor for the retirement age: MinimumRetirementAge returns it, AllowedDates compares the
        ''' age at commencement against it, and MinimumDeferredPeriod subtracts that age from it.
        ''' </summary>
        Public Const GIR_MIN_RETIRE_AGE As Integer = 60
        Public Const GIR_MIN_RETIRE_AGE_RURUP As Integer = 62
        ''' <summary>
        ''' Longest deferral in years, returned by MaximumDeferredPeriod and added to the age at
        ''' commencement when MaximumRetirementDate builds the latest date.
        ''' </summary>
        Public Const GIR_MAX_DEFERRED_PERIOD As Integer = 20
        Public Const GIR_MAX_DEFERRED_PERIOD_RURUP As Integer = 22
        ''' <summary>
        ''' Lower single premium bound for the deferred maturity options in IsValid_SinglePremium;
        ''' any other option uses GIR_MIN_SNG instead.
        ''' </summary>
        Public Const GIR_MIN_SNG_PREM_TOPUP As Integer = 10000
        ''' <summary>
        ''' Age at commencement bounds checked by IsAgeAtCommencementTooLow and
        ''' IsAgeAtCommencementTooHigh; both comparisons are strict, so ages 40 and 80 pass.
        ''' </summary>
        Public Const GIR_MIN_AGE As Integer = 40
        Public Const GIR_MAX_AGE As Integer = 80
        Public Const GIR_MIN_SNG As Integer = 20000
        ''' <summary>
        ''' Premiums above this and up to GIR_MAX_SNG pass validation but get an information message
        ''' from IsPremiumInWarningBracket.
        ''' </summary>
        Public Const GIR_MAX_SNG_WITHOUTWARNING As Integer = 500000
        Public Const GIR_MAX_SNG As Integer = 1000000
        ''' <summary>
        ''' Ages above GIR_MAX_AGE but below this get the text naming the age limit; from this age
        ''' on, the generic input text is used instead.
        ''' </summary>
        Public Const GIR_MAX_ENTRY_AGE_MSG_LIMIT As Integer = 110

        'Default Rates
        Public Const GIR_DEFAULT_GROWTH_RATE_1 As Integer = 3
        Public Const GIR_DEFAULT_GROWTH_RATE_2 As Integer = 6
        Public Const GIR_DEFAULT_GROWTH_RATE_3 As Integer = 8

        'Optional Rates
        Public Const GIR_OPTIONAL_GROWTH_RATE_1 As Integer = 4
        Public Const GIR_OPTIONAL_GROWTH_RATE_2 As Integer = 6
        Public Const GIR_OPTIONAL_GROWTH_RATE_3 As Integer = 8

        'Net Growth Rates
        Public Const GIR_NET_GROWTH_RATE_1_1 As Integer = 3
        Public Const GIR_NET_GROWTH_RATE_1_2 As Double = 5
        Public Const GIR_NET_GROWTH_RATE_1_3 As Integer = 7
        Public Const GIR_NET_GROWTH_RATE_2_1 As Integer = 4
        Public Const GIR_NET_GROWTH_RATE_2_2 As Double = 6
        Public Const GIR_NET_GROWTH_RATE_2_3 As Integer = 8

        'Gross Growth Rates
        Public Const GIR_GROSS_GROWTH_RATE_1_1 As Integer = 3
        Public Const GIR_GROSS_GROWTH_RATE_1_2 As Integer = 6
        Public Const GIR_GROSS_GROWTH_RATE_1_3 As Integer = 9
        Public Const GIR_GROSS_GROWTH_RATE_2_1 As Double = 4
        Public Const GIR_GROSS_GROWTH_RATE_2_2 As Integer = 6
        Public Const GIR_GROSS_GROWTH_RATE_2_3 As Integer = 8

        Public Const GIR_DEFAULT_NET_GROWTH_GROUP As Integer = 0
        Public Const GIR_DEFAULT_GROSS_GROWTH_GROUP As Integer = 0

        ''' <summary>
        ''' Setup dates that are based on user input
        ''' </summary>
        ''' <param name="quoteInput"></param>
        ''' <remarks></remarks>
        Public Shared Sub SetupReadOnlyProperties(ByVal quoteInput As GIR_Input)

            ' Every limit needs both dates; otherwise all four are cleared so that limits computed
            ' from earlier input do not survive.
            If quoteInput.PolicyStartDate.HasValue AndAlso quoteInput.LifeAssured.DateOfBirth.HasValue Then

                ' Order matters: QuoteMinimumRetirementAge and QuoteMaximumRetirementAge read
                ' MinimumRetirementDate and MaximumRetirementDate from the input, so the dates
                ' must be stored before the ages are derived.
                quoteInput.MinimumRetirementDate = MinimumRetirementDate(quoteInput)

                quoteInput.MaximumRetirementDate = MaximumRetirementDate(quoteInput)

                quoteInput.MinimumRetirementAge = QuoteMinimumRetirementAge(quoteInput)

                quoteInput.MaximumRetirementAge = QuoteMaximumRetirementAge(quoteInput)

            Else
                quoteInput.MinimumRetirementDate = Nothing
                quoteInput.MaximumRetirementDate = Nothing
                quoteInput.MinimumRetirementAge = Nothing
                quoteInput.MaximumRetirementAge = Nothing
            End If
        End Sub

        ''' <summary>
        ''' Determine the commencement date for the next month, 4 days of more.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetCommencementDateValue() As Date?
            ' Takes next month, then steps back to its first day; AddMonths clamps a 31st to the
            ' month's end, and subtracting (day - 1) always lands on the 1st.
            GetCommencementDateValue = Date.Today.AddMonths(1).AddDays(1 - (Date.Today.AddMonths(1).Day))
            ' If that first day is fewer than four days away, the first of the following month is
            ' used. Example: on the 28th of a 30-day month, the 1st minus four days is the 27th,
            ' which is before today, so the result moves on a month; on the 20th it stays.
            If CDate(GetCommencementDateValue).AddDays(-4) < Date.Today Then
                GetCommencementDateValue = CDate(GetCommencementDateValue).AddMonths(1)
            End If
        End Function


        Public Shared Function GetProductDisplayName() As String
            Return "GARANTIE INVESTMENT RENTE"
        End Function

        ''' <summary>
        ''' Determines which option of dates to show
        ''' </summary>
        ''' <param name="quoteInput"></param>
        ''' <returns>The date option</returns>
        ''' <remarks></remarks>
        Public Shared Function AllowedDates(ByVal quoteInput As GIR_Input) As eDateSelection

            ' Above 70 only an immediate start is offered, from GIR_MIN_RETIRE_AGE up to 70
            ' inclusive the min-to-max range, and below that the date picker. Example: age 70
            ' gives MinToMax, 71 gives SofortOnly and 59 gives QuoteRetirementDate_Sofort.
            If quoteInput.AgeAtCommencement > 70 Then
                'Return only sofort
                Return eDateSelection.SofortOnly
            ElseIf quoteInput.AgeAtCommencement >= MinimumRetirementAge(quoteInput) Then
                'Return option to chose im naechsten moglichen Monat
                Return eDateSelection.MinToMax
            Else
                'Return normal datepicker
                Return eDateSelection.QuoteRetirementDate_Sofort
            End If

        End Function

        ''' <summary>
        ''' Checks if the commence date is in the valid range
        ''' </summary>
        ''' <returns>A ValidationResult object</returns>
        ''' <remarks></remarks>
        Public Shared Function IsCommenceDateInRange(ByVal quoteInput As GIR_Input) As ValidationResult
            ' Starts valid and fails only when the start date lies outside the window.
            ' PolicyStartDate.Value throws on an empty date, so callers check HasValue first, as
            ' IsValid_CommencementDate and IsValid_DateOfBirth do.
            Dim rangeResult As New ValidationResult
            rangeResult.IsValid = True
            Dim message As String
            Dim commenceDateLimit As Date = Date.Today.AddYears(1)
            Dim startDatelimit As Date

            Dim mode As String = System.Configuration.ConfigurationManager.AppSettings.Item("applicationMode")

            ' Internal mode may backdate the start by up to three months; otherwise the earliest
            ' start is today. Both ends of the window are inclusive, including the upper end of
            ' today plus one year.
            If mode = MODE_INTERNAL Then
                startDatelimit = Today.AddMonths(-3)
            Else
                startDatelimit = Now.Date
            End If

            If quoteInput.PolicyStartDate.Value > commenceDateLimit Or quoteInput.PolicyStartDate.Value < startDatelimit Then
                message = JaltaZo.GetText(503)  'Bitte geben Sie ein Datum in der Zukunft ein
                rangeResult.IsValid = False
                rangeResult.Messages.Add(New ValidationMessage("PolicyStartDate", 1601, message))
            End If
            Return rangeResult
        End Function

        ''' <summary>
        ''' Sofort is reset before the retirement date because DefaultRetirementDate branches on the
        ''' Sofort value, so a corrected option also yields a matching default date.
        ''' </summary>
        Public Shared Function ResetInvalidQuoteInputs(ByVal quoteInput As GIR_Input) As GIR_Input

            If IsValid_Sofort(quoteInput).IsValid = False Then
                quoteInput.Sofort = GetDefaultSofort(quoteInput)
            End If

            If IsValid_RetirementDate(quoteInput).IsValid = False Then
                quoteInput.QuoteRetirementDate = DefaultRetirementDate(quoteInput)
            End If

            Return quoteInput

        End Function

        ''' <summary>
        ''' Picks the default maturity option from the date mode stored on the input: an immediate
        ''' start for SofortOnly and a chosen maturity date for the other two modes. Any other mode
        ''' leaves the enum's zero value.
        ''' </summary>
        Public Shared Function GetDefaultSofort(ByVal quoteInput As GIR_Input) As eMaturityDateOption
            Dim sofort As eMaturityDateOption = 0

            Select Case quoteInput.AllowedDates
                Case eDateSelection.SofortOnly
                    sofort = eMaturityDateOption.StartMaturityDateAfterPolicyIssueDate
                Case eDateSelection.QuoteRetirementDate_Sofort, eDateSelection.MinToMax
                    sofort = eMaturityDateOption.SpecifyTheDateOfMaturity
            End Select

            Return sofort
        End Function

        ''' <summary>
        ''' Determine the retirement age the customer will have if he chooses the next retirement opportunity
        ''' </summary>
        ''' <param name="quoteInput"></param>
        ''' <returns>The retirement age in years</returns>
        ''' <remarks></remarks>
        Public Shared Function AgeAtRetirement(ByVal quoteInput As GIR_Input) As Integer?
            ' Whole years from birth to the chosen retirement date, raised to
            ' QuoteMinimumRetirementAge when lower; with no birth date the result is Nothing.
            Dim age As Integer?
            If quoteInput.LifeAssured.DateOfBirth.HasValue Then
                age = DateDifference(quoteInput.LifeAssured.DateOfBirth.Value, quoteInput.QuoteRetirementDate, IntervalType.Years, PrecisionType.Year)
                If age < QuoteMinimumRetirementAge(quoteInput) Then
                    age = QuoteMinimumRetirementAge(quoteInput)
                End If

            End If
            Return age
        End Function

        Public Shared Function QuoteMinimumRetirementAge(ByVal quoteInput As GIR_Input) As Integer
            ' With an immediate start the minimum equals the age at commencement. Otherwise it is
            ' the age at MinimumRetirementDate, which SetupReadOnlyProperties must already have
            ' stored on the input; without a start date it stays 0.
            Dim minRetireAge As Integer

            '*******************************************************
            '*** New code added to accomodate sofort and radio button scenarios
            '*******************************************************
            If quoteInput.Sofort = eMaturityDateOption.StartMaturityDateAfterPolicyIssueDate Then
                minRetireAge = Convert.ToInt32(quoteInput.AgeAtCommencement)
            Else
                If quoteInput.PolicyStartDate.HasValue = True Then
                    minRetireAge = Convert.ToInt32(DateDifference(quoteInput.LifeAssured.DateOfBirth.Value, quoteInput.MinimumRetirementDate.Value, IntervalType.Years, PrecisionType.Year))
                    ' In the min-to-max mode a year is added when the last birthday falls in the
                    ' commencement year, or when it does not lie between 1 January of the minimum
                    ' retirement date's year and that date.
                    If quoteInput.AllowedDates = eDateSelection.MinToMax Then
                        If quoteInput.IsLastBirthdayInCommencementYear = True Then
                            minRetireAge = minRetireAge + 1
                        ElseIf Not (quoteInput.DateOfLastBirthday.IsBetween(New Date(quoteInput.MinimumRetirementDate.Value.Year, 1, 1), quoteInput.MinimumRetirementDate.Value)) Then
                            minRetireAge = minRetireAge + 1
                        End If
                    End If
                End If
            End If
            '*******************************************************
            Return minRetireAge
        End Function

        ''' <summary>
        ''' The numeric options do not map to the enum members in ascending order. Any value not
        ''' listed falls out of the Select, and the function returns the enum's default value.
        ''' </summary>
        Public Shared Function TransformCommissionOption(ByVal CommissionOption As Integer) As EnumCommissionOptions
            Select Case CommissionOption
                Case 6
                    Return EnumCommissionOptions.C0
                Case 9
                    Return EnumCommissionOptions.C3
                Case 12
                    Return EnumCommissionOptions.C5
                Case 20
                    Return EnumCommissionOptions.C2
                Case 90
                    Return EnumCommissionOptions.C1
                Case -1
                    Return EnumCommissionOptions.CustomDerived
            End Select
        End Function

        ''' <summary>
        ''' Return a ValidationResult object describing the result of the validation.
        ''' </summary>
        ''' <param name="quoteInput"></param>
        ''' <param name="minPremium"></param> Retrieved from quote
        ''' <param name="maxPremium"></param> Retrieved from quote
        ''' <remarks></remarks>
        Public Shared Function IsValid_Premium(ByVal quoteInput As GIR_Input, ByVal minPremium As Double, ByVal maxPremium As Double) As ValidationResult
            ' Starts invalid, so only one of the two sub-checks can make it valid; a zero or
            ' negative amount is rejected before either runs.
            Dim result As New ValidationResult
            Dim message As String
            result.IsValid = False

            If quoteInput.CalculationBasisAmount > 0 Then
                ' Basis 0 treats the amount as a single premium checked against fixed limits;
                ' basis 1 treats it as a target amount checked against the minPremium and
                ' maxPremium the caller took from a quote.
                Select Case quoteInput.CalculationBasis
                    Case 0
                        result = IsValid_SinglePremium(quoteInput)
                    Case 1
                        result = IsValid_TargetPremium(quoteInput, minPremium, maxPremium)
                End Select
            Else
                message = "Ungültiger Wert Betrag"
                result.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1602, message))
            End If

            Return result
        End Function

        ''' <summary>
        ''' Validate the quoteRetirementDate selected by the user.
        ''' </summary>
        ''' <param name="quoteInput"></param>
        ''' <returns>A ValidationResult object describing the result of the validation.</returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_RetirementDate(ByVal quoteInput As GIR_Input) As ValidationResult
            ' Valid only when the birth date, start date and retirement date are all present. An
            ' immediate start must match ImmediateRetirementDate exactly; otherwise the date must
            ' lie within the stored minimum and maximum retirement dates, both inclusive, so
            ' SetupReadOnlyProperties must have filled them.
            Dim result As New ValidationResult
            Dim message As String
            result.IsValid = False
            If quoteInput.LifeAssured.DateOfBirth.HasValue Then
                If quoteInput.PolicyStartDate.HasValue = True Then
                    If quoteInput.QuoteRetirementDate.HasValue Then
                        If quoteInput.Sofort = eMaturityDateOption.StartMaturityDateAfterPolicyIssueDate Then
                            result.IsValid = quoteInput.QuoteRetirementDate.Value = ImmediateRetirementDate(quoteInput).Value
                        Else

                            result.IsValid = (quoteInput.QuoteRetirementDate.Value >= quoteInput.MinimumRetirementDate.Value AndAlso quoteInput.QuoteRetirementDate.Value <= quoteInput.MaximumRetirementDate.Value)
                        End If
                    End If
                End If
            End If
            If Not result.IsValid Then
                ' The message shows the stored limits; a limit that is Nothing concatenates as
                ' empty text.
                message = "Gewünschtes Datum nicht möglich. Bitte wählen Sie ein Datum zwischen dem " & quoteInput.MinimumRetirementDate & " und dem " & quoteInput.MaximumRetirementDate
                result.Messages.Add(New ValidationMessage("QuoteRetirementDate", 1603, message))
            End If

            Return result
        End Function

        ''' <summary>
        ''' Determine the default QuoteRetirementDate based on the userinput
        ''' </summary>
        ''' <param name="quoteInput"></param>
        ''' <returns>The default retirementdate</returns>
        ''' <remarks></remarks>
        Public Shared Function DefaultRetirementDate(ByVal quoteInput As GIR_Input) As Date?
            ' Returns Nothing for a negative Sofort value, and for the SofortOnly mode when a
            ' non-immediate option is set, since that case has no body.
            DefaultRetirementDate = Nothing
            Dim tempDate As Date?
            Dim tmpDate As Date
            If quoteInput.Sofort >= 0 Then
                ' An immediate start defaults to one month after the policy start, the same date
                ' ImmediateRetirementDate yields.
                If quoteInput.Sofort = eMaturityDateOption.StartMaturityDateAfterPolicyIssueDate Then
                    If Not IsNothing(quoteInput.PolicyStartDate) Then
                        tempDate = quoteInput.PolicyStartDate
                        tmpDate = CDate(tempDate)
                        DefaultRetirementDate = tmpDate.AddMonths(1)
                    End If
                Else
                    Select Case quoteInput.AllowedDates
                        Case eDateSelection.SofortOnly

                        Case eDateSelection.MinToMax
                            If quoteInput.IsNextBirthdayInTheNextMonth Then
                                DefaultRetirementDate = MinimumRetirementDate(quoteInput)
                            Else
                                ' The default is the birthday in the policy start year, with the
                                ' day clamped to the month length, so a birth date on 29 February
                                ' becomes 28 February in a non-leap year; a year is added when the
                                ' last birthday falls in the commencement year.
                                tempDate = quoteInput.PolicyStartDate
                                tmpDate = CDate(tempDate)
                                Dim y As Integer = tmpDate.Year
                                Dim m As Integer = quoteInput.LifeAssured.DateOfBirth.Value.Month
                                Dim d As Integer = quoteInput.LifeAssured.DateOfBirth.Value.Day
                                Dim tempMinRetirementDate As Date = New Date(y, m, Math.Min(d, Date.DaysInMonth(y, m)))
                                DefaultRetirementDate = tempMinRetirementDate
                                If quoteInput.IsLastBirthdayInCommencementYear Then
                                    DefaultRetirementDate = CDate(DefaultRetirementDate).AddYears(1)
                                End If
                            End If
                        Case Else
                            DefaultRetirementDate = MinimumRetirementDate(quoteInput)
                    End Select
                End If
            End If
        End Function

        ''' <summary>
        ''' Determine the ImmediateRetirementDate
        ''' </summary>
        ''' <param name="quoteInput"></param>
        ''' <returns>The immediate retirement date</returns>
        ''' <remarks></remarks>
        Public Shared Function ImmediateRetirementDate(ByVal quoteInput As GIR_Input) As Date?
            ' SofortOnly uses MinimumRetirementDate, which for that mode is also the policy start
            ' plus one month; the other two modes compute that date directly. An unmatched mode
            ' returns Nothing, and .Value throws if the start date is empty.
            ImmediateRetirementDate = Nothing
            Select Case quoteInput.AllowedDates
                Case eDateSelection.SofortOnly
                    Return MinimumRetirementDate(quoteInput)
                Case eDateSelection.QuoteRetirementDate_Sofort, eDateSelection.MinToMax
                    Return quoteInput.PolicyStartDate.Value.AddMonths(1)
            End Select
        End Function

        Public Shared Function QuoteMaximumRetirementAge(ByVal quoteInput As GIR_Input) As Integer
            ' Whole years from birth to the stored MaximumRetirementDate, so
            ' SetupReadOnlyProperties must set that date first; the result is 0 when there is no
            ' start date.
            Dim maxRetireAge As Integer
            If quoteInput.PolicyStartDate.HasValue Then
                maxRetireAge = Convert.ToInt32(DateDifference(quoteInput.LifeAssured.DateOfBirth.Value, quoteInput.MaximumRetirementDate.Value, IntervalType.Years, PrecisionType.Year))
            End If
            Return maxRetireAge
        End Function

        Public Shared Function AufscubdauerYears(ByVal quoteInput As GIR_Input) As Integer
            ' Deferral in whole years from the policy start to the chosen retirement date; it is 0
            ' for negative Sofort values and for an immediate start. Both dates must have values,
            ' or .Value throws.
            Dim result As Integer = 0
            If Not quoteInput.Sofort < 0 Then
                If Not quoteInput.Sofort = eMaturityDateOption.StartMaturityDateAfterPolicyIssueDate Then
                    result = Convert.ToInt32(DateDifference(quoteInput.PolicyStartDate.Value, quoteInput.QuoteRetirementDate.Value, IntervalType.Years, PrecisionType.Year))
                End If
            End If
            Return result
        End Function

        Public Shared Function AufscubdauerMonths(ByVal quoteInput As GIR_Input) As Integer
            Dim result As Integer = 0
            If Not quoteInput.Sofort < 0 Then
                If Not quoteInput.Sofort = eMaturityDateOption.StartMaturityDateAfterPolicyIssueDate Then
                    ' The leftover months are the total months from DateDifference minus twelve
                    ' times AufscubdauerYears. Example: if DateDifference gives 29 months and the
                    ' year count is 2, the result is 5.
                    result = Convert.ToInt32(DateDifference(quoteInput.PolicyStartDate.Value, quoteInput.QuoteRetirementDate.Value, IntervalType.Months, PrecisionType.Year) - (12 * AufscubdauerYears(quoteInput)))
                End If
            End If
            Return result
        End Function

        Public Shared Function IsDateOfBirthBeforeToday(ByRef quoteInput As GIR_Input) As ValidationResult
            Dim result As New ValidationResult
            Dim message As String

            ' Returns at once, valid, unless the birth date is after today. A future birth date is
            ' flagged here only when it is not after the policy start; one after the start is
            ' reported by IsDateOfBirthBeforePolicyStartDate instead, so the two never fire for
            ' the same date.
            result.IsValid = True

            If Not quoteInput.LifeAssured.DateOfBirth.Value > DateTime.Today Then Return result

            If quoteInput.LifeAssured.DateOfBirth <= quoteInput.PolicyStartDate Then
                message = JaltaZo.GetText(14037)  'Bitte geben Sie ein Datum in der Vergangenheit ein
                result.IsValid = False
                result.Messages.Add(New ValidationMessage("DateOfBirth", 1605, message))
            End If

            Return result
        End Function

        Public Shared Function IsDateOfBirthBeforePolicyStartDate(ByRef quoteInput As GIR_Input) As ValidationResult
            Dim result As New ValidationResult
            Dim message As String

            result.IsValid = True

            ' Compares a Date with the nullable start date; an empty start date makes the
            ' comparison Nothing, which the If treats as false, so the check passes.
            If quoteInput.LifeAssured.DateOfBirth.Value > quoteInput.PolicyStartDate Then
                message = JaltaZo.GetText(14038)  'Das Geburtsdatum muss vor dem Versicherungsbeginn liegen.
                result.IsValid = False
                result.Messages.Add(New ValidationMessage("DateOfBirth", 1606, message))
            End If
            Return result
        End Function

        ''' <summary>
        ''' Validates the following DateOfBirth rules:
        ''' - Not in the future.
        ''' - Must be before Policy Start date
        ''' - Commence dates cannot exclude all possible Retire dates for the customer.
        ''' </summary>
        ''' <param name="quoteInput"></param>
        ''' <returns>A ValidationResult object describing the result of the validation.</returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_DateOfBirth(ByRef quoteInput As GIR_Input) As ValidationResult
            ' Each sub-check runs even after an earlier one fails, and only its first message is
            ' copied, so one input can yield several messages plus the closing summary.
            Dim combinedResult As New ValidationResult
            combinedResult.IsValid = True
            Dim message As String
            Dim result As New ValidationResult

            ' Without both dates no sub-check runs, and only the summary message with code 1608 is
            ' returned.
            If quoteInput.LifeAssured.DateOfBirth.HasValue AndAlso _
                quoteInput.PolicyStartDate.HasValue Then

                'Date of Birth cannot be in the future
                result = IsDateOfBirthBeforeToday(quoteInput)
                If Not result.IsValid Then
                    combinedResult.IsValid = False
                    combinedResult.Messages.Add(result.Messages.Item(0))
                End If

                result = IsDateOfBirthBeforePolicyStartDate(quoteInput)
                If Not result.IsValid Then
                    combinedResult.IsValid = False
                    combinedResult.Messages.Add(result.Messages.Item(0))
                End If

                'Check if the customers age is too high
                result = IsAgeAtCommencementTooHigh(quoteInput)
                If Not result.IsValid Then
                    combinedResult.IsValid = False
                    combinedResult.Messages.Add(result.Messages.Item(0))
                End If
                result = IsAgeAtCommencementTooLow(quoteInput)
                If Not result.IsValid Then
                    combinedResult.IsValid = False
                    combinedResult.Messages.Add(result.Messages.Item(0))
                End If

                'Are there any valid retirement dates for this customer if he chooses the current policystartdate
                result = IsCommenceDateInRange(quoteInput)
                ' The range result keeps its PolicyStartDate field key even though it is collected
                ' into the birth date result.
                If Not result.IsValid Then
                    combinedResult.IsValid = False
                    combinedResult.Messages.Add(result.Messages.Item(0))
                End If


                ' The summary message is appended after the specific ones, so Messages(0) of a
                ' failed result is the first specific message, not the summary.
                If Not combinedResult.IsValid Then
                    message = JaltaZo.GetText(518)  'Bitte überprüfen Sie Ihre Eingaben
                    combinedResult.IsValid = False
                    combinedResult.Messages.Add(New ValidationMessage("DateOfBirth", 1607, message))
                End If
            Else
                message = JaltaZo.GetText(518)  'Bitte überprüfen Sie Ihre Eingaben
                combinedResult.IsValid = False
                combinedResult.Messages.Add(New ValidationMessage("DateOfBirth", 1608, message))
            End If
            Return combinedResult
        End Function


        ''' <summary>
        ''' Checks if the commencement date is set
        ''' </summary>
        ''' <returns>A ValidationResult object describing the result of the validation.</returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_CommencementDate(ByRef quoteInput As GIR_Input) As ValidationResult
            ' A missing start date fails with code 1609; otherwise the outcome is exactly that of
            ' IsCommenceDateInRange.
            Dim result As New ValidationResult
            result.IsValid = True
            Dim message As String
            If quoteInput.PolicyStartDate.HasValue Then
                result = IsCommenceDateInRange(quoteInput)
            Else
                message = JaltaZo.GetText(518) ' Bitte überprüfen Sie Ihre Eingaben
                result.IsValid = False
                result.Messages.Add(New ValidationMessage("PolicyStartDate", 1609, message))
            End If
            Return result
        End Function

        ''' <summary>
        ''' Returns a ValidationResult object describing the validation of Sofort given quoteInput.
        ''' </summary>
        ''' <param name="quoteInput"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsSofortWarning(ByRef quoteInput As GIR_Input) As ValidationResult
            ' Only an immediate start produces output: IsValid is set to False with an information
            ' message whose text depends on whether the age at commencement is over 70. For any
            ' other option the fresh result is returned untouched.
            Dim result As New ValidationResult
            Dim message As String

            If quoteInput.Sofort >= 0 Then
                If quoteInput.Sofort = eMaturityDateOption.StartMaturityDateAfterPolicyIssueDate Then
                    If quoteInput.AgeAtCommencement > 70 Then
                        message = "Ab Alter 70 kann nur eine sofort beginnende Rente gewählt werden."
                        result.IsValid = False
                        result.Messages.Add(New ValidationMessage("Sofort", 1610, message, QuariNia.Validation.ErrorSeverity.CustomerFriendlyInformation))
                    Else
                        message = "Die weiteren Angaben zum Rentenbezug werden automatisch ausgefüllt."
                        result.IsValid = False
                        result.Messages.Add(New ValidationMessage("Sofort", 1611, message, QuariNia.Validation.ErrorSeverity.CustomerFriendlyInformation))
                    End If
                End If
            End If

            Return result
        End Function

        ''' <summary>
        ''' Checks if the customer is over 70 on the commencement date
        ''' </summary>
        ''' <param name="quoteInput"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsAgeAtCommencementOver70(ByRef quoteInput As GIR_Input) As ValidationResult
            Dim result As New ValidationResult
            Dim message As String
            result.IsValid = True

            ' Above 70 only an immediate start is offered by AllowedDates, so the birth date gets
            ' an information message with CustomerFriendlyInformation severity rather than an
            ' error.
            If quoteInput.AgeAtCommencement > 70 Then
                message = "Die weiteren Angaben zum Rentenbezug werden automatisch ausgefüllt."
                result.IsValid = False
                result.Messages.Add(New ValidationMessage("DateOfBirth", 1612, message, QuariNia.Validation.ErrorSeverity.CustomerFriendlyInformation))
            End If

            Return result
        End Function

        ''' <summary>
        ''' Determines if an entire quoteInput is valid, i.e. all fields are filled in and are valid.
        ''' </summary>
        ''' <param name="quoteInput"></param>
        ''' <returns>A ValidationResult object describing the result of the validation.</returns>
        ''' <remarks></remarks>
        Public Shared Function IsValidQuoteInput(ByVal quoteInput As GIR_Input, ByVal minPremium As Double, ByVal maxPremium As Double) As ValidationResult
            ' Runs all five checks in order without stopping and keeps the first message of each
            ' failing one. The retirement date check relies on the limit dates stored by
            ' SetupReadOnlyProperties, and both the commencement and birth date checks include
            ' IsCommenceDateInRange, so a start date outside the window is reported by both.
            Dim result As New ValidationResult
            Dim resultTemp As New ValidationResult
            result.IsValid = True


            resultTemp = IsValid_CommencementDate(quoteInput)
            If Not resultTemp.IsValid Then
                result.IsValid = False
                result.Messages.Add(resultTemp.Messages.Item(0))
            End If

            resultTemp = IsValid_DateOfBirth(quoteInput)
            If Not resultTemp.IsValid Then
                result.IsValid = False
                result.Messages.Add(resultTemp.Messages.Item(0))
            End If

            resultTemp = IsValid_Premium(quoteInput, minPremium, maxPremium)
            If Not resultTemp.IsValid Then
                result.IsValid = False
                result.Messages.Add(resultTemp.Messages.Item(0))
            End If

            resultTemp = IsValid_Sofort(quoteInput)
            If Not resultTemp.IsValid Then
                result.IsValid = False
                result.Messages.Add(resultTemp.Messages.Item(0))
            End If

            resultTemp = IsValid_RetirementDate(quoteInput)
            If Not resultTemp.IsValid Then
                result.IsValid = False
                result.Messages.Add(resultTemp.Messages.Item(0))
            End If

            Return result
        End Function

        Public Shared Function IsValidQuoteOutput(ByVal quoteOutputStandard As GIR_Output) As ValidationResult
            Dim result As New ValidationResult
            Dim message As String
            ' MinInvoked and MaxInvoked each add an error; only when neither is set is the single
            ' premium checked against the warning bracket, whose message keeps the result valid.
            result.IsValid = True
            If quoteOutputStandard.MinInvoked Then
                message = JaltaZo.GetText(6713)  'Zu niedriger Versicherungsbeginn für den Rentenbetrag 
                result.IsValid = False
                result.Messages.Add(New ValidationMessage("QuoteOutput", 1613, message))
            End If

            If quoteOutputStandard.MaxInvoked Then
                message = JaltaZo.GetText(6714)  'Zu hoher Versicherungsbeginn für den Rentenbetrag 
                result.IsValid = False
                result.Messages.Add(New ValidationMessage("QuoteOutput", 1614, message))
            End If
            If result.IsValid Then
                result.Merge(IsPremiumInWarningBracket(Convert.ToDouble(quoteOutputStandard.SinglePremium)))
            End If
            Return result
        End Function

        Private Shared Function IsValid_TargetPremium(ByVal quoteInput As GIR_Input, ByVal minPremium As Double, ByVal maxPremium As Double) As ValidationResult
            Dim result As New ValidationResult
            Dim message As String
            result.IsValid = True
            ' The target amount must lie between minPremium and maxPremium, both inclusive, and
            ' the message quotes both bounds in euro format. Example: with bounds 100 and 900, 950
            ' fails and 900 passes.
            If (minPremium > quoteInput.CalculationBasisAmount OrElse maxPremium < quoteInput.CalculationBasisAmount) Then
                result.IsValid = False
                message = "Die von Ihnen gewünschte Rente ist nicht darstellbar. Die Mindestrente für diesen Kunden beträgt " & minPremium.ToEuroStringFormat & ", die Höchstrente " & maxPremium.ToEuroStringFormat & ". Bitte wählen Sie einen neuen Betrag."
                result.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1615, message))
            End If
            Return result
        End Function

        Private Shared Function IsValid_SinglePremium(ByVal quoteInput As GIR_Input) As ValidationResult
            Dim result As New ValidationResult
            Dim message As String
            result.IsValid = True

            ' Deferred options, a chosen maturity date or an end after a duration, accept amounts
            ' from GIR_MIN_SNG_PREM_TOPUP; any other option needs GIR_MIN_SNG. Both go up to
            ' GIR_MAX_SNG inclusive. Example: 15,000 passes with a chosen maturity date but fails
            ' with an immediate start.
            If quoteInput.Sofort = eMaturityDateOption.SpecifyTheDateOfMaturity Or quoteInput.Sofort = eMaturityDateOption.EndMaturityDateAfterDurationInYears Then ' --> to ensure topup premium will be addressed
                If quoteInput.CalculationBasisAmount < GIR_MIN_SNG_PREM_TOPUP _
                Or quoteInput.CalculationBasisAmount > GIR_MAX_SNG Then

                    message = JaltaZo.GetText(15691) 'Die Prämienhöhe muss im Bereich von 10.000 EUR bis 1.000.000 EUR liegen
                    result.IsValid = False
                    result.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1616, message))
                End If
            Else
                If quoteInput.CalculationBasisAmount < GIR_MIN_SNG _
                 Or quoteInput.CalculationBasisAmount > GIR_MAX_SNG Then

                    message = JaltaZo.GetText(15686) ' Die Prämienhöhe muss im Bereich von 20.000 EUR bis 1.000.000 EUR liegen
                    result.IsValid = False
                    result.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1617, message))
                End If
            End If

            ' Only a premium within the limits gets the warning check, so one input never carries
            ' both a limit error and the warning.
            If result.IsValid Then
                result.Merge(IsPremiumInWarningBracket(Convert.ToDouble(quoteInput.CalculationBasisAmount)))
            End If

            Return result
        End Function

        Private Shared Function IsPremiumInWarningBracket(ByVal Premium As Double) As ValidationResult
            Dim result As New ValidationResult
            Dim message As String
            result.IsValid = True
            ' The bracket runs from 500,000 exclusive to 1,000,000 inclusive, so 500,000 gets no
            ' message and 500,001 does. IsValid stays True, so the message informs without failing
            ' the result.
            If Premium > GIR_MAX_SNG_WITHOUTWARNING And Premium <= GIR_MAX_SNG Then
                message = GIR_Messages.IsPremiumInWarningBracket
                result.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1620, message, QuariNia.Validation.ErrorSeverity.CustomerFriendlyInformation))
            End If
            Return result
        End Function

        Private Shared Function IsAgeAtCommencementTooLow(ByRef quoteInput As GIR_Input) As ValidationResult
            Dim result As New ValidationResult
            result.IsValid = True
            Dim message As String
            ' Ages under GIR_MIN_AGE fail, and the limit is passed to the text lookup as an
            ' argument for the message.
            If quoteInput.AgeAtCommencement < GIR_MIN_AGE Then
                message = JaltaZo.GetText(15684, GIR_MIN_AGE.ToString)
                result.IsValid = False
                result.Messages.Add(New ValidationMessage("DateOfBirth", 1618, message))
            End If

            Return result
        End Function

        Private Shared Function IsAgeAtCommencementTooHigh(ByRef quoteInput As GIR_Input) As ValidationResult
            Dim result As New ValidationResult
            result.IsValid = True
            Dim message As String
            ' Ages above GIR_MAX_AGE fail. Below GIR_MAX_ENTRY_AGE_MSG_LIMIT the text names the
            ' age limit; from 110 on, the same generic text as the summary messages is used.
            ' Example: 95 gets the age-limit text and 120 gets the generic one.
            If quoteInput.AgeAtCommencement > GIR_MAX_AGE Then
                If quoteInput.AgeAtCommencement < GIR_MAX_ENTRY_AGE_MSG_LIMIT Then
                    message = JaltaZo.GetText(15685, GIR_MAX_AGE.ToString)
                Else
                    message = JaltaZo.GetText(518)
                End If
                result.IsValid = False
                result.Messages.Add(New ValidationMessage("DateOfBirth", 1619, message))
            End If

            Return result
        End Function

        Private Shared Function IsValid_Sofort(ByVal quoteInput As GIR_Input) As ValidationResult
            Dim result As New ValidationResult
            Dim message As String
            result.IsValid = True

            ' A negative Sofort counts as valid. Otherwise the stored date mode decides:
            ' SofortOnly allows only the immediate start, QuoteRetirementDate_Sofort allows the
            ' two deferred options, and MinToMax allows all three. An unmatched mode stays valid.
            If quoteInput.Sofort >= 0 Then
                Select Case quoteInput.AllowedDates
                    Case eDateSelection.SofortOnly
                        result.IsValid = quoteInput.Sofort = eMaturityDateOption.StartMaturityDateAfterPolicyIssueDate
                    Case eDateSelection.MinToMax
                        result.IsValid = quoteInput.Sofort = eMaturityDateOption.SpecifyTheDateOfMaturity Or quoteInput.Sofort = eMaturityDateOption.EndMaturityDateAfterDurationInYears Or quoteInput.Sofort = eMaturityDateOption.StartMaturityDateAfterPolicyIssueDate
                    Case eDateSelection.QuoteRetirementDate_Sofort
                        result.IsValid = quoteInput.Sofort = eMaturityDateOption.SpecifyTheDateOfMaturity Or quoteInput.Sofort = eMaturityDateOption.EndMaturityDateAfterDurationInYears
                End Select
            End If
            If Not result.IsValid Then
                message = "Not Valid Sofort"
                result.Messages.Add(New ValidationMessage("Sofort", 1621, message))
            End If
            Return result
        End Function

        Private Shared Function MinimumRetirementDate(ByVal quoteInput As GIR_Input) As Date?
            ' SofortOnly and unmatched modes give the policy start plus one month, and the date
            ' picker mode gives the birthday at GIR_MIN_RETIRE_AGE. A failed HasValue guard leaves
            ' defDate at Date's default value, which is returned as a value rather than Nothing.
            Dim defDate As Date
            Dim minDeferredPeriod As Integer = MinimumDeferredPeriod(quoteInput)
            Select Case quoteInput.AllowedDates
                Case eDateSelection.SofortOnly
                    If quoteInput.PolicyStartDate.HasValue Then
                        defDate = quoteInput.PolicyStartDate.Value.AddMonths(1)
                    End If
                Case eDateSelection.QuoteRetirementDate_Sofort
                    If quoteInput.PolicyStartDate.HasValue And quoteInput.LifeAssured.DateOfBirth.HasValue Then
                        defDate = quoteInput.LifeAssured.DateOfBirth.Value.AddYears(MinimumRetirementAge(quoteInput))

                    End If
                Case eDateSelection.MinToMax
                    ' MinToMax uses the birthday at GIR_MIN_RETIRE_AGE, unless the minimum
                    ' deferred period is exactly one year (age 59 at commencement) and the next
                    ' birthday is next month; in that case the result is the start plus one month
                    ' and a day.
                    If minDeferredPeriod = 1 AndAlso quoteInput.IsNextBirthdayInTheNextMonth Then
                        defDate = quoteInput.PolicyStartDate.Value.AddMonths(1).AddDays(1)
                    Else
                        defDate = quoteInput.LifeAssured.DateOfBirth.Value.AddYears(MinimumRetirementAge(quoteInput))
                    End If
                Case Else
                    defDate = quoteInput.PolicyStartDate.Value.AddMonths(1)
            End Select

            Return defDate
        End Function

        Private Shared Function MinimumRetirementAge(ByVal quoteInput As GIR_Input) As Integer
            Dim minRetirementAge As Integer
            ' This fixed floor is what AllowedDates and both MinToMax branches of the date
            ' functions compare against.
            minRetirementAge = GIR_MIN_RETIRE_AGE
            Return minRetirementAge
        End Function

        Private Shared Function MaximumRetirementDate(ByVal quoteInput As GIR_Input) As Date?
            ' For the date picker mode, and for MinToMax at age 60 or below, the year is the birth
            ' year plus the age at commencement plus MaximumDeferredPeriod, on the policy start's
            ' month and day. One more year is added when the last birthday is not in the
            ' commencement year. Example: birth year Y and age 50 give year Y + 70, or Y + 71.
            Dim defDate As Date

            Select Case quoteInput.AllowedDates
                Case eDateSelection.QuoteRetirementDate_Sofort
                    If quoteInput.LifeAssured.DateOfBirth.HasValue And quoteInput.PolicyStartDate.HasValue Then
                        defDate = New Date(CDate(quoteInput.LifeAssured.DateOfBirth).Year + CInt(quoteInput.AgeAtCommencement) + MaximumDeferredPeriod(quoteInput), _
                        CDate(quoteInput.PolicyStartDate).Month, _
                        CDate(quoteInput.PolicyStartDate).Day)
                        If quoteInput.IsLastBirthdayInCommencementYear = False Then
                            defDate = defDate.AddYears(1)
                        End If
                    End If
                Case eDateSelection.MinToMax
                    If quoteInput.AgeAtCommencement > MinimumRetirementAge(quoteInput) Then
                        ' Above GIR_MIN_RETIRE_AGE the limit is instead the day before the 81st
                        ' birthday.
                        defDate = CDate(quoteInput.LifeAssured.DateOfBirth).AddYears(81).AddDays(-1)
                    Else
                        defDate = New Date(CDate(quoteInput.LifeAssured.DateOfBirth).Year + MaximumDeferredPeriod(quoteInput) + CInt(quoteInput.AgeAtCommencement), _
                        CDate(quoteInput.PolicyStartDate).Month, _
                        CDate(quoteInput.PolicyStartDate).Day)
                        If quoteInput.IsLastBirthdayInCommencementYear = False Then
                            defDate = defDate.AddYears(1)
                        End If
                    End If
                Case eDateSelection.SofortOnly
                    ' SofortOnly ends where it starts, at the policy start plus one month; an
                    ' unmatched mode returns Date's default value.
                    defDate = CDate(quoteInput.PolicyStartDate).AddMonths(1)
            End Select

            Return defDate
        End Function

        Private Shared Function MaximumDeferredPeriod(ByVal quoteInput As GIR_Input) As Integer
            Return GIR_MAX_DEFERRED_PERIOD
        End Function

        Private Shared Function MinimumDeferredPeriod(ByVal quoteinput As GIR_Input) As Integer
            ' Gives the years still to go until GIR_MIN_RETIRE_AGE: 60 minus the age at
            ' commencement, or 60 when that age is Nothing. Example: age 55 gives 5 and age 65
            ' gives -5; MinimumRetirementDate compares the result with 1.
            Dim Age As Integer = 0
            If Not IsNothing(quoteinput.AgeAtCommencement) Then
                Age = Convert.ToInt32(quoteinput.AgeAtCommencement)
            End If
            Return GIR_MIN_RETIRE_AGE - Age
        End Function
    End Class
End Namespace
