' Holds the fixed limits and validation rules for quotes on the two RISIKOLEBEN calculator
' products. The class cannot be instantiated, so every member is Shared. IsValidQuoteInput chains
' the input checks in a fixed order and stops merging further results once one fails.
' IsValidQuoteOutput checks calculated sums assured or premiums according to the calculation
' basis. GetMinimum_Premium supplies the per-frequency minimum that the input, output and reset
' logic all compare against.
Imports System.Configuration
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Products.RLS
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.QuariNia.ExtensionMethods

Namespace RLS

    Public NotInheritable Class RLS_Rules
        ''' <summary>
        ''' Compared with the "applicationMode" app setting in IsValid_PolicyStartDate. A match
        ''' extends the latest allowed policy start date to 12 months ahead instead of 3.
        ''' </summary>
        Private Const MODE_INTERNAL As String = "IRE01" 

        ''' <summary>
        ''' Ages above RLS_MAX_AGE get the over-69 message. Ages above RLS_MAX_AGE_VALIDATED are
        ''' reported as an invalid date instead.
        ''' </summary>
        Public Const RLS_MAX_AGE As Int16 = 69
        Public Const RLS_MAX_AGE_VALIDATED As Int16 = 110
        Public Const RLS_MIN_AGE As Int16 = 18
        ''' <summary>
        ''' GetPolicyTermRange uses these two ages to derive the lowest and highest term from the
        ''' age at commencement.
        ''' </summary>
        Public Const RLS_MIN_RETIRE_AGE As Int16 = 28
        Public Const RLS_MAX_RETIRE_AGE As Int16 = 80
        Public Const RLS_MIN_POLICY_TERM As Int16 = 10
        Public Const RLS_MAX_POLICY_TERM As Int16 = 40
        Public Const RLS_DEFAULT_POLICY_TERM As Int16 = 20

        ''' <summary>
        ''' The other frequency minimums are multiples of this one: 22.5 = 3 × 7.5, 45 = 6 × 7.5 and
        ''' 90 = 12 × 7.5.
        ''' </summary>
        Public Const RLS_MIN_MONTHLY_PREMIUM As Decimal = 7.5D
        ''' <summary>
        ''' These bounds are inclusive in the input and output checks. GetSumAssuredResetValue also
        ''' returns them as reset values.
        ''' </summary>
        Public Const RLS_MIN_LIFE_COVER_AMOUNT As Decimal = 50000D
        Public Const RLS_MAX_LIFE_COVER_AMOUNT As Decimal = 5000000D


        ''' <summary>
        ''' These are percentages of the split between two lives, and their sum must equal
        ''' RLS_LIFE_COVER_RATIO_TOTAL. With a minimum of 2 and a maximum of 98, each life keeps at
        ''' least 2. A Husband_And_Wife basis uses 50 as both minimum and maximum, which forces an
        ''' exact 50/50 split.
        ''' </summary>
        Public Const RLS_MIN_LIFE_COVER_RATIO As Int16 = 2
        Public Const RLS_MAX_LIFE_COVER_RATIO As Int16 = 98
        Public Const RLS_JL_LIFE_COVER_RATIO As Int16 = 50
        Public Const RLS_LIFE_COVER_RATIO_TOTAL As Int16 = 100

        ''' <summary>
        ''' These bounds are passed to WithinRange with the maximum first.
        ''' </summary>
        Public Const RLS_PER_MILLE_MIN As Int16 = 1
        Public Const RLS_PERCENT_MIN As Int16 = 1
        Public Const RLS_PER_MILLE_MAX As Int16 = 20
        Public Const RLS_PERCENT_MAX As Int16 = 350

        ''' <summary>
        ''' Private so the class only exposes its Shared members.
        ''' </summary>
        Private Sub New()

        End Sub

        ''' <summary>
        ''' Get shortened product name for Quote Breakdown LHS field
        ''' </summary>
        Public Shared Function GetProductDisplayName(ByVal productId As Calculator_Types) As String
            ' Any product id other than the two listed returns an empty string.
            Dim result As String = String.Empty
            Select Case productId
                Case Calculator_Types.RLS_CLMT_KOMFORT
                    result = "RISIKOLEBEN komfort"
                Case Calculator_Types.RLS_CLMT_OPTIMAL
                    result = "RISIKOLEBEN optimal"
            End Select
            Return result
        End Function

        ''' <summary>
        ''' Returns 0 when no reset is needed. Life 2 only counts when its sum is above 0, and the
        ''' lower limit is tested before the upper one. Example: Life1 40000 and Life2 6000000 gives
        ''' 50000. Life1 6000000 and Life2 0 gives 5000000. Life1 100000 and Life2 0 gives 0.
        ''' </summary>
        Public Shared Function GetSumAssuredResetValue(ByVal quoteOutput As RLS_Output) As Decimal
            Dim result As Decimal = 0

            If quoteOutput.Life1SumAssured < RLS_MIN_LIFE_COVER_AMOUNT Or (quoteOutput.Life2SumAssured > 0 And quoteOutput.Life2SumAssured < RLS_MIN_LIFE_COVER_AMOUNT) Then
                result = RLS_MIN_LIFE_COVER_AMOUNT
            ElseIf quoteOutput.Life1SumAssured > RLS_MAX_LIFE_COVER_AMOUNT Or (quoteOutput.Life2SumAssured > 0 And quoteOutput.Life2SumAssured > RLS_MAX_LIFE_COVER_AMOUNT) Then
                result = RLS_MAX_LIFE_COVER_AMOUNT
            End If
            Return result
        End Function

        ''' <summary>
        ''' Returns the frequency minimum as a Double when the output premium is below
        ''' GetMinimum_Premium, and 0 otherwise. These values mirror GetMinimum_Premium, so both
        ''' must change together.
        ''' </summary>
        Public Shared Function GetPremiumResetValue(ByVal quote As RLS_Quote) As Double
            Dim result As Double = 0
            'Need to calculate minimum premium based on frequency info
            If quote.Output.RegularPremium < GetMinimum_Premium(quote.Input) Then
                Select Case quote.Input.PremiumFrequency
                    Case RLSPremiumFrequency.Monthly
                        result = 7.5
                    Case RLSPremiumFrequency.Quarterly
                        result = 22.5
                    Case RLSPremiumFrequency.SemiAnnually
                        result = 45
                    Case RLSPremiumFrequency.Annually
                        result = 90
                End Select
            End If
            Return result
        End Function

        ''' <summary>
        ''' PolicyStartDate must have a value before this is called, because the date-of-birth
        ''' checks read PolicyStartDate.Value before IsValid_PolicyStartDate tests HasValue. Each
        ''' later check runs only while the accumulated result is still valid, so messages come from
        ''' the first failing stage only.
        ''' </summary>
        Public Shared Function IsValidQuoteInput(ByVal quoteInput As RLS_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            ' Replaces the initial result, so the first stage decides validity on its own.
            result = IsValid_DateOfBirthLife1(quoteInput)
            If result.IsValid Then
                result.Merge(IsValid_DateOfBirthLife2(quoteInput))
            End If
            If result.IsValid Then
                result.Merge(IsValid_PolicyStartDate(quoteInput))
            End If
            If result.IsValid Then
                result.Merge(IsValid_CalculationBasisAmount(quoteInput))
            End If
            If result.IsValid Then
                result.Merge(IsValid_LifeCover(quoteInput))
            End If
            Return result
        End Function

        ''' <summary>
        ''' With the LifeCover basis, income-protection mode checks only the lower limit of the
        ''' calculated sums, and other modes check the calculated premium. Every other basis goes to
        ''' IsValidQuoteOutputSumAssured. Each failure adds an Error message and an Information
        ''' message for the same field.
        ''' </summary>
        Public Shared Function IsValidQuoteOutput(ByVal quoteOutput As RLS_Output, ByVal quoteInput As RLS_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            'Check if the resulting Life Cover Amount or Premium is within acceptible range
            'If it is not, then ask the user to change the input values
            If quoteInput.CalculationBasis = RLSCalculationBasis.LifeCover Then
                If quoteInput.CalculationMode = RLSCalculationMode.IncomeProtection Then
                    ' Life 2 is tested here only when IsSecondLife is set, not by whether its sum
                    ' is above 0.
                    If quoteOutput.Life1SumAssured < RLS_MIN_LIFE_COVER_AMOUNT Or (quoteInput.IsSecondLife And quoteOutput.Life2SumAssured < RLS_MIN_LIFE_COVER_AMOUNT) Then
                        result.Messages.Add(New ValidationMessage("RatedSumAssured", 1801, RLS_Messages.LifeCoverAmountOutputBelowLowerLimit_Fail, ErrorSeverity.Error))
                        result.Messages.Add(New ValidationMessage("RatedSumAssured", 1802, RLS_Messages.LifeCoverAmountOutputBelowLowerLimit, ErrorSeverity.Information))
                        result.IsValid = False
                    End If
                Else
                    'Calculate lowest possible Premium
                    If quoteOutput.RegularPremium < GetMinimum_Premium(quoteInput) Then
                        result.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1803, RLS_Messages.PremiumBelowLowerLimit_Fail, ErrorSeverity.Error))
                        result.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1804, RLS_Messages.PremiumBelowLowerLimit, ErrorSeverity.Information))
                        result.IsValid = False
                    End If
                End If
            Else
                ' Replaces the result wholesale. That method only acts on the Premium basis, so
                ' any other basis passes.
                result = IsValidQuoteOutputSumAssured(quoteOutput, quoteInput)
            End If
            Return result
        End Function

        ''' <summary>
        ''' The age check runs only after the date itself passes. Both checks report against
        ''' "DateOfBirthLife1", so every message attaches to the date-of-birth field.
        ''' </summary>
        Public Shared Function IsValid_DateOfBirthLife1(ByVal quoteInput As RLS_Input) As ValidationResult
            Dim result As ValidationResult
            result = IsValid_DateOfBirth(quoteInput.LifeAssured1.DateOfBirth, quoteInput.PolicyStartDate.Value, "DateOfBirthLife1")
            If (result.IsValid) Then
                result.Merge(IsValid_AgeAtCommencement(quoteInput.AgeAtCommencementLife1, "DateOfBirthLife1"))
            End If
            Return result
        End Function

        Public Shared Function IsValid_DateOfBirthLife2(ByVal quoteInput As RLS_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            ' Without a second life this returns the valid default untouched.
            If quoteInput.IsSecondLife Then
                result = IsValid_DateOfBirth(quoteInput.LifeAssured2.DateOfBirth, quoteInput.PolicyStartDate.Value, "DateOfBirthLife2")
                If (result.IsValid) Then
                    result.Merge(IsValid_AgeAtCommencement(quoteInput.AgeAtCommencementLife2, "DateOfBirthLife2"))
                End If
            End If
            Return result
        End Function

        Public Shared Function IsValid_PolicyStartDate(ByVal quoteInput As RLS_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            ''Check if the PolicyStartDate is within allowed limits
            ''Upper limit varies based on retail or internal mode
            Dim applicationMode As String = ConfigurationManager.AppSettings("applicationMode")
            Dim policyStartDateUpperLimit As DateTime
            If applicationMode = MODE_INTERNAL Then 'Internal
                policyStartDateUpperLimit = Date.Today.AddMonths(12)
            Else
                policyStartDateUpperLimit = Date.Today.AddMonths(3)
            End If

            'Check if the calculation date is within acceptible range
            If Not quoteInput.PolicyStartDate.HasValue Then
                result.IsValid = False
                result.Messages.Add(New ValidationMessage("PolicyStartDate", 1805, RLS_Messages.DateIsInvalid, ErrorSeverity.Error))
            End If
            If result.IsValid Then
                ' The allowed window runs from three months before today up to the mode-dependent
                ' upper limit.
                If Not SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.IsBetween(quoteInput.PolicyStartDate.Value, Today.AddMonths(-3), policyStartDateUpperLimit) Then
                    result.IsValid = False
                    result.Messages.Add(New ValidationMessage("PolicyStartDate", 1806, RLS_Messages.PolicyStartDateOutsideLimits, ErrorSeverity.Error))
                End If
            End If
            Return result
        End Function

        ''' <summary>
        ''' Applies only to the Premium basis, where the entered amount is the premium itself. It is
        ''' compared with the minimum for the chosen frequency.
        ''' </summary>
        Public Shared Function IsValid_CalculationBasisAmount(ByVal quoteInput As RLS_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            'Check if the resulting Life Cover Amount or Premium is within acceptible range
            'If it is not, then ask the user to change the input values
            If quoteInput.CalculationBasis = RLSCalculationBasis.Premium Then
                'Calculate lowest possible Premium
                If quoteInput.CalculationBasisAmount < GetMinimum_Premium(quoteInput) Then
                    result.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1807, RLS_Messages.PremiumOutsideLimits, ErrorSeverity.Error))
                    result.IsValid = False
                End If
            End If
            Return result
        End Function
        ''' <summary>
        ''' The LifeCover basis checks the entered amounts, with life 2 checked only after life 1
        ''' passes. Otherwise ratios are checked only for two lives, and all three ratio results are
        ''' merged unconditionally, so several messages can appear together.
        ''' </summary>
        Public Shared Function IsValid_LifeCover(ByVal quoteInput As RLS_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True
            If quoteInput.CalculationBasis = RLSCalculationBasis.LifeCover Then
                result = IsValid_LifeCoverAmountLife1(quoteInput)
                If result.IsValid Then
                    If quoteInput.IsSecondLife Then
                        result.Merge(IsValid_LifeCoverAmountLife2(quoteInput))
                    End If
                End If
            Else
                If quoteInput.IsSecondLife Then
                    ' Example: Husband_And_Wife with 60/40 fails both ranges but passes the total.
                    ' A 50/49 split on another basis passes both ranges but fails the total of
                    ' 100.
                    result = IsValid_LifeCoverRatio(quoteInput.Life1LifeCoverRatio, GetMinimum_CoverRatio(quoteInput), GetMaximum_CoverRatio(quoteInput), "Life1LifeCoverRatio")
                    result.Merge(IsValid_LifeCoverRatio(quoteInput.Life2LifeCoverRatio, GetMinimum_CoverRatio(quoteInput), GetMaximum_CoverRatio(quoteInput), "Life2LifeCoverRatio"))
                    result.Merge(IsValid_LifeCoverRatioTotal(quoteInput.Life1LifeCoverRatio, quoteInput.Life2LifeCoverRatio))
                End If
            End If
            Return result
        End Function
        ''' <summary>
        ''' Uses the same bounds as IsValid_LifeCover, for checking one life's ratio on its own.
        ''' </summary>
        Public Shared Function IsValid_LifeCoverRatioLife1(ByVal quoteInput As RLS_Input) As ValidationResult
            Return IsValid_LifeCoverRatio(quoteInput.Life1LifeCoverRatio, GetMinimum_CoverRatio(quoteInput), GetMaximum_CoverRatio(quoteInput), "Life1LifeCoverRatio")
        End Function

        Public Shared Function IsValid_LifeCoverRatioLife2(ByVal quoteInput As RLS_Input) As ValidationResult
            Return IsValid_LifeCoverRatio(quoteInput.Life2LifeCoverRatio, GetMinimum_CoverRatio(quoteInput), GetMaximum_CoverRatio(quoteInput), "Life2LifeCoverRatio")
        End Function
        Public Shared Function IsValid_LifeCoverAmountLife1(ByVal quoteInput As RLS_Input) As ValidationResult
            ' These field names differ from the "Life1SumAssured" names used by the output checks.
            Return IsValid_LifeCoverAmount(CDbl(quoteInput.Life1LifeCover), "Life1SumAssuredLifeCover")
        End Function
        Public Shared Function IsValid_LifeCoverAmountLife2(ByVal quoteInput As RLS_Input) As ValidationResult
            Return IsValid_LifeCoverAmount(CDbl(quoteInput.Life2LifeCover), "Life2SumAssuredLifeCover")
        End Function

        ''' <summary>
        ''' Empty text is accepted as no loading. Otherwise the integer must lie between
        ''' RLS_PERCENT_MIN and RLS_PERCENT_MAX.
        ''' </summary>
        Public Shared Function IsValid_LoadingPercent(ByVal loadingText As String, ByVal RelatesTo As String) As ValidationResult
            Dim validationResult As ValidationResult = New ValidationResult()
            validationResult.IsValid = True
            'Validate
            If Len(loadingText) = 0 Then
                validationResult.IsValid = True
            Else
                validationResult.IsValid = ToInt32(loadingText).WithinRange(RLS_PERCENT_MAX, RLS_PERCENT_MIN)
                ' Any dot overrides the range result, so a decimal value such as "10.5" fails even
                ' though 10 is in range.
                If InStr(1, loadingText, ".") > 0 Then validationResult.IsValid = False
                If Not validationResult.IsValid Then validationResult.Messages.Add(New ValidationMessage(RelatesTo, 1808, RLS_Messages.RatingsPercentOutsideLimits, ErrorSeverity.Error))
            End If
            Return validationResult
        End Function
        ''' <summary>
        ''' Works like IsValid_LoadingPercent but uses the per-mille bounds and message code 1809.
        ''' </summary>
        Public Shared Function IsValid_LoadingPerMille(ByVal loadingText As String, ByVal RelatesTo As String) As ValidationResult
            Dim validationResult As ValidationResult = New ValidationResult()
            validationResult.IsValid = True
            'Validate
            If Len(loadingText) = 0 Then
                validationResult.IsValid = True
            Else
                validationResult.IsValid = ToInt32(loadingText).WithinRange(RLS_PER_MILLE_MAX, RLS_PER_MILLE_MIN)
                If InStr(1, loadingText, ".") > 0 Then validationResult.IsValid = False
                If Not validationResult.IsValid Then validationResult.Messages.Add(New ValidationMessage(RelatesTo, 1809, RLS_Messages.RatingsPerMilleOutsideLimits, ErrorSeverity.Error))
            End If
            Return validationResult
        End Function

        ''' <summary>
        ''' A frequency not listed returns 0, and then no premium can fall below the minimum.
        ''' </summary>
        Public Shared Function GetMinimum_Premium(ByVal quoteInput As RLS_Input) As Decimal
            Dim result As Decimal = 0
            Select Case quoteInput.PremiumFrequency
                Case RLSPremiumFrequency.Monthly
                    result = 7.5D
                Case RLSPremiumFrequency.Quarterly
                    result = 22.5D
                Case RLSPremiumFrequency.SemiAnnually
                    result = 45D
                Case RLSPremiumFrequency.Annually
                    result = 90D
            End Select
            Return result
        End Function

        ''' <summary>
        ''' Returns the allowed term bounds through the ByRef parameters and uses the older of the
        ''' two ages at commencement. Example: age 30 gives a low of 28 − 30 = −2, raised to 10, and
        ''' a high of 80 − 30 = 50, capped at 40, so the range is 10–40. Age 70 gives 10–10.
        ''' </summary>
        Public Shared Sub GetPolicyTermRange(ByVal quoteInput As RLS_Input, ByRef rangeStart As Int16, ByRef rangeEnd As Int16)
            Dim LowTermCalculated As Short = 0
            Dim HighTermCalculated As Short = 0
            Dim validated As Boolean = True

            Dim age As Int16 = 0
            If quoteInput.AgeAtCommencementLife1 > quoteInput.AgeAtCommencementLife2 Then
                age = CShort(quoteInput.AgeAtCommencementLife1)
            Else
                age = CShort(quoteInput.AgeAtCommencementLife2)
            End If

            'Calculate Term
            'Stop if minimum age is not satisfied
            If age > 70 Or age < RLS_MIN_AGE Then
                validated = False
            End If

            If validated Then
                'Calculate the lowest term selected
                LowTermCalculated = RLS_MIN_RETIRE_AGE - age
                'Force the selected term to min time before retirement
                If LowTermCalculated < RLS_MIN_POLICY_TERM Then
                    LowTermCalculated = RLS_MIN_POLICY_TERM
                End If
                'Calculate the highest year selected
                HighTermCalculated = RLS_MAX_RETIRE_AGE - age
                'Force the selected Term to max time after retirement
                If HighTermCalculated > RLS_MAX_POLICY_TERM Then
                    HighTermCalculated = RLS_MAX_POLICY_TERM
                End If
            End If
            ' Collapses any inverted range to 0 and 0, so callers never get a start above the end.
            If LowTermCalculated > HighTermCalculated Then
                LowTermCalculated = 0
                HighTermCalculated = 0
            End If

            rangeStart = LowTermCalculated
            rangeEnd = HighTermCalculated
        End Sub

        ''' <summary>
        ''' Checks run in sequence and stop at the first failure. A missing date reports code 1810.
        ''' </summary>
        Private Shared Function IsValid_DateOfBirth(ByVal DateOfBirth As Date?, ByVal PolicyStartDate As Date, ByVal ReleatesTo As String) As ValidationResult
            Dim validationResult As ValidationResult = New ValidationResult()
            validationResult.IsValid = True
            'Check if the Date of birth is valid
            If Not DateOfBirth.HasValue Then
                validationResult.IsValid = False
                validationResult.Messages.Add(New ValidationMessage(ReleatesTo, 1810, RLS_Messages.DateIsInvalid, ErrorSeverity.Error))
            End If

            'Check if DOB is greater than today
            If validationResult.IsValid Then
                ' This fires only for a future birth date on or before the start date. A birth
                ' date after the start date is left to the next check, with its own message.
                ' Example: a birth date tomorrow and a start next month gives 1811.
                If (DateOfBirth.Value > Date.Today) AndAlso (DateOfBirth <= PolicyStartDate) Then
                    validationResult.IsValid = False
                    validationResult.Messages.Add(New ValidationMessage(ReleatesTo, 1811, RLS_Messages.DOBAfterToday, ErrorSeverity.Error))
                End If
            End If

            'Check if DOB is greater than Policy Start Date
            If validationResult.IsValid Then
                If PolicyStartDate < DateOfBirth.Value Then
                    validationResult.IsValid = False
                    validationResult.Messages.Add(New ValidationMessage(ReleatesTo, 1812, RLS_Messages.DOBAfterPolicyStartDate, ErrorSeverity.Error))
                End If
            End If

            Return validationResult
        End Function
        ''' <summary>
        ''' Select Case True takes the first true case, so the order matters. Example: age 120
        ''' reports DateIsInvalid rather than the over-69 message. All three cases share code 1813.
        ''' </summary>
        Private Shared Function IsValid_AgeAtCommencement(ByVal AgeAtCommencement As Integer, ByVal ReleatesTo As String) As ValidationResult
            Dim validationResult As ValidationResult = New ValidationResult()
            validationResult.IsValid = True
            Dim errMsg As String = String.Empty
            'Check if the age at commencement is within allowed limits
            Select Case True
                Case AgeAtCommencement > RLS_MAX_AGE_VALIDATED
                    errMsg = RLS_Messages.DateIsInvalid
                    validationResult.IsValid = False
                Case AgeAtCommencement > RLS_MAX_AGE
                    errMsg = RLS_Messages.AgeAtCommcementOver69
                    validationResult.IsValid = False
                Case AgeAtCommencement < RLS_MIN_AGE
                    errMsg = RLS_Messages.AgeAtCommcementUnder18
                    validationResult.IsValid = False
            End Select
            If Not validationResult.IsValid Then
                validationResult.Messages.Add(New ValidationMessage(ReleatesTo, 1813, errMsg, ErrorSeverity.Error))
            End If
            Return validationResult
        End Function
        ''' <summary>
        ''' Both bounds are inclusive, so a ratio equal to minRatio or maxRatio passes.
        ''' </summary>
        Private Shared Function IsValid_LifeCoverRatio(ByVal LifeCoverRatio As Double, ByVal minRatio As Double, ByVal maxRatio As Double, ByVal RelatesTo As String) As ValidationResult
            Dim validationResult As ValidationResult = New ValidationResult()
            validationResult.IsValid = True
            'Check if the life Cover Ratio is within allowed limits
            If LifeCoverRatio < minRatio OrElse LifeCoverRatio > maxRatio Then
                validationResult.IsValid = False
                validationResult.Messages.Add(New ValidationMessage(RelatesTo, 1814, RLS_Messages.LifeCoverRatioOutsideLimits, ErrorSeverity.Error))
            End If
            Return validationResult
        End Function
        ''' <summary>
        ''' The two ratios must sum to exactly 100. The message is attached to the Life2 ratio
        ''' field.
        ''' </summary>
        Private Shared Function IsValid_LifeCoverRatioTotal(ByVal LifeCoverRatio1 As Double, ByVal LifeCoverRatio2 As Double) As ValidationResult
            Dim validationResult As ValidationResult = New ValidationResult()
            validationResult.IsValid = True
            'Check if the life Cover Ratio is within allowed limits
            If LifeCoverRatio1 + LifeCoverRatio2 <> RLS_LIFE_COVER_RATIO_TOTAL Then
                validationResult.IsValid = False
                validationResult.Messages.Add(New ValidationMessage("Life2LifeCoverRatio", 1815, RLS_Messages.LifeCoverRatioOutsideLimits, ErrorSeverity.Error))
            End If
            Return validationResult
        End Function

        ''' <summary>
        ''' Bounds are inclusive: exactly 50000 and exactly 5000000 both pass.
        ''' </summary>
        Private Shared Function IsValid_LifeCoverAmount(ByVal LifeCoverAmount As Double, ByVal RelatesTo As String) As ValidationResult
            Dim validationResult As ValidationResult = New ValidationResult()
            validationResult.IsValid = True
            'Check if the Life Cover Amount is at least minumum
            If LifeCoverAmount < RLS_MIN_LIFE_COVER_AMOUNT Then
                validationResult.IsValid = False
                validationResult.Messages.Add(New ValidationMessage(RelatesTo, 1816, RLS_Messages.LifeCoverAmountBelowLowerLimit, ErrorSeverity.Error))
            ElseIf LifeCoverAmount > RLS_MAX_LIFE_COVER_AMOUNT Then
                validationResult.IsValid = False
                validationResult.Messages.Add(New ValidationMessage(RelatesTo, 1817, RLS_Messages.LifeCoverAmountAboveHigherLimit, ErrorSeverity.Error))
            End If
            Return validationResult
        End Function


        Private Shared Function GetMinimum_CoverRatio(ByVal quoteInput As RLS_Input) As Double
            Dim result As Double
            ' Husband_And_Wife returns the same value as GetMaximum_CoverRatio, pinning each life
            ' to 50.
            If (quoteInput.BenefitBasis = RLSBenefitBasis.Husband_And_Wife) Then
                result = RLS_JL_LIFE_COVER_RATIO
            Else
                result = RLS_MIN_LIFE_COVER_RATIO
            End If
            Return result
        End Function
        Private Shared Function GetMaximum_CoverRatio(ByVal quoteInput As RLS_Input) As Double
            Dim result As Double
            If (quoteInput.BenefitBasis = RLSBenefitBasis.Husband_And_Wife) Then
                result = RLS_JL_LIFE_COVER_RATIO
            Else
                result = RLS_MAX_LIFE_COVER_RATIO
            End If
            Return result
        End Function


        ''' <summary>
        ''' Acts only on the Premium basis, where the sum assured is the calculated value. Life 2 is
        ''' checked only after life 1 passes and only when IsSecondLife is set.
        ''' </summary>
        Private Shared Function IsValidQuoteOutputSumAssured(ByVal quoteOutput As RLS_Output, ByVal quoteInput As RLS_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            'Check if the resulting Life Cover Amount or Premium is within acceptible range
            'If it is not, then ask the user to change the input values
            If quoteInput.CalculationBasis = RLSCalculationBasis.Premium Then
                result = IsValid_OutputLifeCoverAmount(CDbl(quoteOutput.Life1SumAssured), "Life1SumAssured")
                If result.IsValid Then
                    If quoteInput.IsSecondLife Then
                        result.Merge(IsValid_OutputLifeCoverAmount(CDbl(quoteOutput.Life2SumAssured), "Life2SumAssured"))
                    End If
                End If
            End If
            Return result
        End Function

        ''' <summary>
        ''' Like IsValidQuoteOutput, each failure pairs an Error message with an Information message
        ''' for the same field. The output codes 1818 to 1821 are kept separate from the input codes
        ''' 1816 and 1817.
        ''' </summary>
        Private Shared Function IsValid_OutputLifeCoverAmount(ByVal LifeCoverAmount As Double, ByVal RelatesTo As String) As ValidationResult
            Dim validationResult As ValidationResult = New ValidationResult()
            validationResult.IsValid = True
            'Check if the Life Cover Amount is at least minumum
            If LifeCoverAmount < RLS_MIN_LIFE_COVER_AMOUNT Then
                validationResult.IsValid = False
                validationResult.Messages.Add(New ValidationMessage(RelatesTo, 1818, RLS_Messages.LifeCoverAmountOutputBelowLowerLimit_Fail, ErrorSeverity.Error))
                validationResult.Messages.Add(New ValidationMessage(RelatesTo, 1819, RLS_Messages.LifeCoverAmountOutputBelowLowerLimit, ErrorSeverity.Information))
            ElseIf LifeCoverAmount > RLS_MAX_LIFE_COVER_AMOUNT Then
                validationResult.IsValid = False
                validationResult.Messages.Add(New ValidationMessage(RelatesTo, 1820, RLS_Messages.LifeCoverAmountOutputAboveHigherLimit_Fail, ErrorSeverity.Error))
                validationResult.Messages.Add(New ValidationMessage(RelatesTo, 1821, RLS_Messages.LifeCoverAmountOutputAboveHigherLimit, ErrorSeverity.Information))
            End If
            Return validationResult
        End Function
    End Class
End Namespace
