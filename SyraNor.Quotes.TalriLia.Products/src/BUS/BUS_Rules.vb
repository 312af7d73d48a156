Imports SyraNor.Quotes.TalriLia.Products.BUS
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Products.BUS
Imports SyraNor.Quotes.QuariNia.Validation
Imports System.Configuration

Namespace BUS
    Public NotInheritable Class BUS_Rules

#Region "Enumerations"

    Const MODE_INTERNAL As String = "IRE01"

#End Region

#Region "Constants"

		'  Age limits for OEP mode
		Public Const BUS_MIN_COMMENCEMENT_AGE As Integer = 15 ' Entry Level Age
		''' <summary>
		''' 61 + BUS_MIN_TERM gives 67, which equals BUS_MAX_RETIRE_AGE, so the oldest entrant still
		''' gets a one-value range.
		''' </summary>
		Public Const BUS_MAX_COMMENCEMENT_AGE As Integer = 61 ' Entry Level Age
		Public Const BUS_MAX_VALID_AGE As Integer = 110
		Public Const BUS_MIN_RETIRE_AGE As Integer = 55
		Public Const BUS_MAX_RETIRE_AGE As Integer = 67

		'  Term validation parameters. 
		Public Const BUS_MIN_TERM As Integer = 6
		Public Const BUS_MAX_TERM As Integer = 52

		'Benefit Limits
		Public Const BUS_MIN_YEARLY_BENEFIT As Integer = 6000
		Public Const BUS_MAX_YEARLY_BENEFIT As Integer = 120000

		' BR49 and BR50 Limits
		Public Const BUS_MIN_LOADING_PERCENT As Integer = 1
		Public Const BUS_MAX_LOADING_PERCENT As Integer = 350
		Public Const BUS_MIN_LOADING_PER_MILLE As Integer = 1
		Public Const BUS_MAX_LOADING_PER_MILLE As Integer = 20

#End Region

#Region "Constructors"

		'Private constructor to prevent instantiation
		Private Sub New()
		End Sub

#End Region

#Region "Static Methods"

		Public Shared Function GetProductDisplayName(ByVal productId As Calculator_Types) As String
			Return "Berufsunfähigkeitsschutz"
		End Function 'GetProductDisplayName

        ''' <summary>
        ''' Business method for calculating the age range for retirement of an individual, given the existing value of
        ''' age at commencement.
        ''' </summary>
        ''' <param name="quoteInput">BUS_Input object containing the current input data.</param>
        ''' <param name="rangeStart">Int relating to the start of the age range to be displayed.</param>
        ''' <param name="rangeEnd">Int relating to the end of the age range to be displayed.</param>
        ''' <remarks>The range start minimum age is 55.
        ''' The range end maximum is 67.
        ''' The range start and end can only be calculated if the age at commencement is populated and valid.
        ''' If the age at commencement is valid (ie submit disabled).
        ''' range start = age at commencement + 6.
        ''' range end = age at commencement + 52.
        ''' If the range start is less than 55, range start = 55.
        ''' If the range end exceeds 67, range end = 67.
        ''' If the range start exceeds the range end, then both start and end must be blank/zero to indicate that on screen
        ''' prompts must be populated and the restricted or non-restricted radio group DDLs must also be be disabled with no values. </remarks>
		Public Shared Sub GetRetirementAgeRange(ByVal quoteInput As BUS_Input, ByRef rangeStart As Integer, ByRef rangeEnd As Integer)


            Dim ageAtCommencement As Integer
            ' The age is read before validation but is used only if IsValid_AgeAtCommencement
            ' passes.
            ageAtCommencement = quoteInput.AgeAtCommencement
            'If these variables are not defaulted to zero, when running against a .dll built with .Net 3.5 the variables will not
            'be set if the IF Statement IsValid_AgeAtCommencement is skipped
            Dim startAge As Integer = 0
            Dim endAge As Integer = 0


            'Only performs range validation if valid input
            If (IsValid_AgeAtCommencement(quoteInput).IsValid) Then
                'Add range to age at commencement.
                'StartAge will hold age at commencement + Minimum Term (minimum is always 6)
                startAge = ageAtCommencement + BUS_MIN_TERM
                'If Retirement Age less than Minimum then set it to Minimum
                If startAge < BUS_MIN_RETIRE_AGE Then
                    startAge = BUS_MIN_RETIRE_AGE
                End If

                'EndAge will hold age at commencement + Maximum Term
                endAge = ageAtCommencement + BUS_MAX_TERM

                'If Retirement Age is greater than the Maximum, set Range End to the Maximum
                If endAge > BUS_MAX_RETIRE_AGE Then
                    endAge = BUS_MAX_RETIRE_AGE
                End If
            End If

            'If StartAge > EndAge - set StartAge and EndAge to blank/zero - this is to cope with having Lifestyle Options enabled
            If startAge > endAge Then
                startAge = 0
                endAge = 0
            End If

            ' Both ByRef outputs are always assigned, including when validation fails.
            rangeStart = startAge
            rangeEnd = endAge
		End Sub

		Public Shared Function IsValidQuoteInput(ByVal quoteInput As BUS_Input) As ValidationResult

			Dim results As New ValidationResult
			results.IsValid = True


			' Validate all the data and simplify the code
			results.Merge((IsValid_DateOfBirth(quoteInput)))
            results.Merge((IsValid_PolicyStartDate(quoteInput)))
            results.Merge((IsValid_BenefitCalculationBasisAmount(quoteInput)))
            results.Merge(IsValid_Occupation(quoteInput))

			Return results

		End Function 'IsValidQuoteInput

		Public Shared Function IsValid_AgeAtCommencement(ByVal quoteInput As BUS_Input) As ValidationResult

            Dim results As New ValidationResult()

            Dim ageAtCommencement As Integer
            ageAtCommencement = quoteInput.AgeAtCommencement
            ' Both limits are inclusive: 15 and 61 pass. No message is added; callers read IsValid
            ' only.
            results.IsValid = Not ((ageAtCommencement < BUS_MIN_COMMENCEMENT_AGE) OrElse (ageAtCommencement > BUS_MAX_COMMENCEMENT_AGE))

            Return results

		End Function

		Public Shared Function IsValid_DateOfBirth(ByVal quoteInput As BUS_Input) As ValidationResult

			Dim results As New ValidationResult()
			Dim ageAtCommencement As Integer

			results.IsValid = True


            Dim nullableDateOfBirth As Date? = quoteInput.LifeAssured.DateOfBirth

            ' A missing policy start date is reported against DateOfBirth with code 1901, because
            ' the date order check below needs both dates.
            If Not nullableDateOfBirth.HasValue OrElse Not quoteInput.PolicyStartDate.HasValue Then

                results.IsValid = False
                results.Messages.Add(New ValidationMessage("DateOfBirth", 1901, BUS_Messages.DateIsInvalid, ErrorSeverity.Error))

            ElseIf quoteInput.LifeAssured.DateOfBirth.Value > quoteInput.PolicyStartDate.Value Then
                results.IsValid = False
                results.Messages.Add(New ValidationMessage("DateOfBirth", 1902, BUS_Messages.DOBPastStartDate, ErrorSeverity.Error))

            ElseIf quoteInput.LifeAssured.DateOfBirth.Value > Date.Today Then
                results.IsValid = False
                results.Messages.Add(New ValidationMessage("DateOfBirth", 1903, BUS_Messages.FutureDateOfBirth, ErrorSeverity.Error))

            Else

                'Validates the age
                ageAtCommencement = quoteInput.AgeAtCommencement

                ' Ages above BUS_MAX_VALID_AGE report DateIsInvalid (1916) rather than
                ' MaxAgeSurpassed. The nested order keeps 62 to 110 on 1904.
                If ageAtCommencement > BUS_MAX_COMMENCEMENT_AGE Then
                    If ageAtCommencement > BUS_MAX_VALID_AGE Then

                        results.IsValid = False
                        results.Messages.Add(New ValidationMessage("DateOfBirth", 1916, BUS_Messages.DateIsInvalid, ErrorSeverity.Error))

                    Else
                        results.IsValid = False
                        results.Messages.Add(New ValidationMessage("DateOfBirth", 1904, BUS_Messages.MaxAgeSurpassed, ErrorSeverity.Error))
                    End If

                ElseIf ageAtCommencement < BUS_MIN_COMMENCEMENT_AGE Then
                    results.IsValid = False
                    results.Messages.Add(New ValidationMessage("DateOfBirth", 1905, BUS_Messages.MinAgeNotMet, ErrorSeverity.Error))

                End If

            End If

            Return results

		End Function 'IsValidDateOfBirth

		Public Shared Function IsValid_PolicyStartDate(ByVal quoteInput As BUS_Input) As ValidationResult

			Dim results As New ValidationResult()
			Dim lastAllowedPolicyStartDate As Date

			results.IsValid = True

			'Validates the Policy Start Date
			Dim applicationMode As String = ConfigurationManager.AppSettings("applicationMode")
			Dim monthsAhead As Integer = 3
            ' A missing applicationMode setting does not equal MODE_INTERNAL, so the window stays
            ' at three months ahead.
            If applicationMode = MODE_INTERNAL Then
                monthsAhead = 12
            End If

			' With monthsAhead 3, a start date of today plus three months is still accepted,
			' because the check below is strictly greater than.
			lastAllowedPolicyStartDate = Date.Today.AddMonths(monthsAhead)

            If Not quoteInput.PolicyStartDate.HasValue Then
                results.IsValid = False
                results.Messages.Add(New ValidationMessage("PolicyStartDate", 1917, BUS_Messages.DateIsInvalid, ErrorSeverity.Error))
            ElseIf quoteInput.PolicyStartDate.Value > lastAllowedPolicyStartDate Then
                results.IsValid = False
                results.Messages.Add(New ValidationMessage("PolicyStartDate", 1906, BUS_Messages.StartDateIsInvalid, ErrorSeverity.Error))
            ElseIf quoteInput.PolicyStartDate.Value.AddMonths(3) < Date.Today Then
                results.IsValid = False
                results.Messages.Add(New ValidationMessage("PolicyStartDate", 1906, BUS_Messages.StartDateIsInvalid, ErrorSeverity.Error))
            End If

            Return results

		End Function 'IsValidPolicyStartDate

		''' <summary>
		''' Business method for validating the occupation class to determine if the user is declined
		''' </summary>
		Public Shared Function IsValid_OccupationClass(ByVal quoteInput As BUS_Input) As ValidationResult

			Dim results As New ValidationResult
			results.IsValid = True

			'Accept No Occupations
			' 0 = declined.
			If quoteInput.LifeAssured.OccupationDetails.OccupationClass = 0 Then
				results.IsValid = False
				results.Messages.Add(New ValidationMessage("OccupationClass", 1907, BUS_Messages.OccupationDeclined, ErrorSeverity.Error))
			End If

			Return results

		End Function

		Public Shared Function IsValid_OccupationSelected(ByVal quoteInput As BUS_Input) As ValidationResult

			Dim results As New ValidationResult
			results.IsValid = True

			'*****  Check Occupation Selected
			'Check occupation is select - Accept No Occupations

			If quoteInput.LifeAssured.OccupationDetails.OccupationClass < 0 Then
				results.IsValid = False
				results.Messages.Add(New ValidationMessage("Occupation", 1908, BUS_Messages.SelectAnOccupation, ErrorSeverity.Error))
			End If

			Return results

		End Function

		Public Shared Function IsValid_Occupation(ByVal quoteInput As BUS_Input) As ValidationResult

			Dim results As ValidationResult
			' REQUISITES
			' Select Occupation 
			results = IsValid_OccupationSelected(quoteInput)

			' Occupation Declined
			If results.IsValid Then
				' The declined check runs only while no occupation has been selected error, so
				' class 0 versus negative is reported once.
				results.Merge(IsValid_OccupationClass(quoteInput))
			End If

			' Occupation Age
			If results.IsValid Then
				' The retirement age check runs only while results.IsValid is still true after the
				' earlier occupation checks.
				results.Merge(IsValid_OccupationRetirementAge(quoteInput))
			End If

			Return results

		End Function

		Public Shared Function IsValid_OccupationRetirementAge(ByVal quoteInput As BUS_Input) As ValidationResult

			Dim results As New ValidationResult
			results.IsValid = True

            'A maximum retirement age is set for the occupation - the earliest end age must not exceed it
            If quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge > 0 Then
                ' The earliest possible end age is age at commencement plus BUS_MIN_TERM. Example:
                ' age 50 with occupation maximum 55 gives 56, which fails.
                If quoteInput.AgeAtCommencement + BUS_MIN_TERM > quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge Then
                    results.IsValid = False
                    results.Messages.Add(New ValidationMessage("RetirementAge", 1909, BUS_Messages.AgeLessThanOccupationMaxAge, ErrorSeverity.Error))
                End If
            End If

			Return results

		End Function

		Public Shared Function NoOfPaymentsInAYear(ByVal Frequency As Frequency) As Short
			' Any frequency not listed here falls through and returns 0, the default for Short.
			Select Case Frequency
				Case Frequency.Fortnightly
					Return 26
				Case Frequency.Monthly
					Return 12
				Case Frequency.Quarterly
					Return 4
				Case Frequency.Yearly
					Return 1
			End Select
		End Function

		Public Shared Function IsValid_PremiumCalculationBasisAmount(ByVal quoteInput As BUS_Input, ByVal quoteOutput As BUS_Output) As ValidationResult

            Dim results As New ValidationResult

            results.IsValid = True

            ' The annual figure is MonthlyBenefit times 12, checked against the benefit limits.
            ' Example: 400 gives 4800, below 6000.
            Dim TotalAnnualPremium As Double = CDbl(quoteOutput.MonthlyBenefit * 12)

            If TotalAnnualPremium < BUS_MIN_YEARLY_BENEFIT Then
                ' Each breach adds an Error and a Warning message with separate codes for the same
                ' field.
                results.IsValid = False
                results.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1918, BUS_Messages.PremiumTooSmall_Fail, ErrorSeverity.Error))
                results.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1910, BUS_Messages.PremiumTooSmall, ErrorSeverity.Warning))

            ElseIf TotalAnnualPremium > BUS_MAX_YEARLY_BENEFIT Then

                results.IsValid = False
                results.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1919, BUS_Messages.PremiumTooLarge_Fail, ErrorSeverity.Error))
                results.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1911, BUS_Messages.PremiumTooLarge, ErrorSeverity.Warning))
            End If

			Return results

		End Function 'IsValidCalculationBasisAmount

		Public Shared Function IsValid_BenefitCalculationBasisAmount(ByVal quoteInput As BUS_Input) As ValidationResult

            Dim results As New ValidationResult

            results.IsValid = True

            ' The yearly limits apply only when the basis is Benefit. Otherwise only zero is
            ' rejected, because the benefit is not known until a price exists.
            If quoteInput.CalculationBasis = CalculationBasis.Benefit Then
                'Test against Benefit
                Dim TotalAnnualBenefit As Double = CDbl(quoteInput.CalculationBasisAmount * 12)

                ' Both limits are strict. A monthly 500 gives 6000 and passes. A monthly 10001
                ' gives 120012 and fails.
                If TotalAnnualBenefit < BUS_MIN_YEARLY_BENEFIT Then
                    results.IsValid = False
                    results.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1912, BUS_Messages.BenefitTooSmall, ErrorSeverity.Error))
                ElseIf TotalAnnualBenefit > BUS_MAX_YEARLY_BENEFIT Then

                    results.IsValid = False
                    results.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1913, BUS_Messages.BenefitTooLarge, ErrorSeverity.Error))
                End If
            Else
                'CalculationBasisAmount will be valid once we have tested it cannot be zero
                If quoteInput.CalculationBasisAmount = 0 Then
                    results.IsValid = False
                    results.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1912, BUS_Messages.BenefitTooSmall, ErrorSeverity.Error))
                End If
            End If

			Return results

        End Function 'IsValidCalculationBasisAmount

        Public Shared Function IsRestrictedCoverageAge(ByVal quoteInput As BUS_Input) As Boolean

            Return (quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge > 0)

        End Function

        Public Shared Function IsValid_Loading(ByVal loadingValue As Integer?, ByVal lowerRange As Integer, ByVal upperRange As Integer) As Boolean

            Dim Valid As Boolean = False

            ' A missing loading means none was applied, so it passes. Only a supplied value is
            ' range-checked.
            If Not loadingValue.HasValue Then
                Valid = True
            Else
                ' WithinRange takes the upper bound first and the lower bound second.
                Valid = loadingValue.Value.WithinRange(upperRange, lowerRange)
            End If

            Return Valid

        End Function

        Public Shared Function IsValid_LoadingPercent(ByVal quoteInput As BUS_Input) As ValidationResult
            Dim results As New ValidationResult
            results.IsValid = True

            If Not IsValid_Loading(quoteInput.LoadingPercent, BUS_MIN_LOADING_PERCENT, BUS_MAX_LOADING_PERCENT) Then
                results.IsValid = False
                results.Messages.Add(New ValidationMessage("LoadingPercent", 1914, BUS_Messages.LoadingPercentInvalid, ErrorSeverity.Error))
            End If

            Return results

        End Function

        Public Shared Function IsValid_LoadingPerMille(ByVal quoteInput As BUS_Input) As ValidationResult
            Dim results As New ValidationResult
            results.IsValid = True

            If Not IsValid_Loading(quoteInput.LoadingPerMilleAdd, BUS_MIN_LOADING_PER_MILLE, BUS_MAX_LOADING_PER_MILLE) Then
                results.IsValid = False
                results.Messages.Add(New ValidationMessage("LoadingPerMille", 1915, BUS_Messages.LoadingPerMilleInvalid, ErrorSeverity.Error))
            End If

            Return results

        End Function

        Public Shared Function IsValid_Loadings(ByVal quoteInput As BUS_Input) As ValidationResult

            Dim results As ValidationResult

            ' Both loadings are checked independently, and the per mille result is merged into the
            ' percent result.
            results = IsValid_LoadingPercent(quoteInput)

            results.Merge(IsValid_LoadingPerMille(quoteInput))

            Return results

        End Function

        Public Shared Function IsValidQuoteOutput(ByVal quoteInput As BUS_Input, ByVal quoteOutput As BUS_Output) As ValidationResult

			Return IsValid_PremiumCalculationBasisAmount(quoteInput, quoteOutput)

		End Function

#End Region

    End Class

End Namespace
