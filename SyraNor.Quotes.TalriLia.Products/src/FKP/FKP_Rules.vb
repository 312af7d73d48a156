' Checks a quote request for a single-premium capital plan against fixed product limits. It also
' checks the calculated quote for failure flags and drawdown limits, and builds the lists of
' selectable retirement ages, terms and guarantee periods. IsValidQuoteInput is the entry point
' for input: it runs the field checks in a fixed order, merges their ValidationResult objects, and
' runs the fund check only when everything before it passed. Each field check starts valid, adds a
' ValidationMessage for a broken rule and often skips later rules once one has failed, so a field
' usually reports only its first problem. Info messages inform without clearing IsValid. All
' members are Shared and keep no state between calls; besides the passed input they read only the
' configured application mode, today's date and looked-up message texts.
Option Strict Off
Imports System
Imports System.Collections.Generic
Imports SyraNor.Quotes.QuariNia.SharedFunctionality
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.TalriLia.Utility.JaltaZo
Imports FKP_Messages = SyraNor.Quotes.TalriLia.Products.GNR.GNR_Messages
Imports SyraNor.Quotes.QuariNia.Products.FKP
Imports System.Configuration

Namespace FKP

    ''' <summary>
    ''' Holds only Shared members and constants, so callers use it without an instance; the limits
    ''' are Public, so other code can read the same bounds that the checks apply.
    ''' </summary>
    Public Class FKP_Rules

#Region "Constants"

        'Mode constants
        Const MODE_INTERNAL As String = "IRE01"

        ''' <summary>
        ''' Upper bound on totalNumberOfAssignedFunds in IsValid_Funds: 10 funds passes, 11 fails
        ''' whatever the percentages.
        ''' </summary>
        Public Const MAX_NO_OF_FUNDS As Integer = 10
        ''' <summary>
        ''' Also the default floor in IsValid_RegIncomeValue and, in IsValidQuoteOutput, the value
        ''' the calculated maximum drawdown must exceed before any requested income can be accepted.
        ''' </summary>
        Public Const FKP_MIN_REG_INCOME As Integer = 250          'Min Value for single premium regular income

        ''' <summary>
        ''' Lowest age at commencement; only negative ages fail against it, so age 0 passes.
        ''' </summary>
        Public Const FKP_MIN_AGE As Integer = 0
        ''' <summary>
        ''' Ages below this add only an Info message in IsValid_AgeAtCommencement, not a failure.
        ''' </summary>
        Public Const FKP_MIN_POLICY_HOLDER_AGE As Integer = 18
        ''' <summary>
        ''' Highest age at commencement the input checks accept. GetRetireDurationCodeRange does not
        ''' use this constant; it applies a literal 80 instead.
        ''' </summary>
        Public Const FKP_MAX_AGE As Integer = 79

        ''' <summary>
        ''' Minimum years from start to retirement. In GetRetireDurationCodeRange it is also the
        ''' shortest term in years and, compared with the age, the cut-off below which the lower
        ''' maximum of 70 applies.
        ''' </summary>
        Public Const FKP_MIN_TERM As Integer = 5
        ''' <summary>
        ''' Earliest retirement age: IsValid_DurationCode rejects any RetirementAge below it, and
        ''' the range builder raises its minimum to it.
        ''' </summary>
        Public Const FKP_MIN_RETIRE_AGE_SP As Integer = 20
        ''' <summary>
        ''' Latest retirement age for persons aged 5 or more at commencement;
        ''' GetGuaranteePeriodRange also returns nothing for a RetirementAge above it.
        ''' </summary>
        Public Const FKP_MAX_RETIRE_AGE As Integer = 85

        Public Const FKP_MAX_TERM_UNDER5 As Integer = 70
        ''' <summary>
        ''' Retirement-age ceiling when the age at commencement is below 5; both
        ''' IsValid_DurationCode and IsValid_AgeAtCommencement test it.
        ''' </summary>
        Public Const FKP_MAX_RETIRE_AGE_UNDER5 As Integer = 70

        ''' <summary>
        ''' Smallest top-up amount; also the lower edge of the single-premium band that gets only an
        ''' Info message in IsValid_Premium.
        ''' </summary>
        Public Const FKP_MIN_SNG_PREM_TOPUP As Integer = 2500
        ''' <summary>
        ''' Single premiums from 2,500 up to just below this value pass with an Info message;
        ''' smaller nonzero premiums fail.
        ''' </summary>
        Public Const FKP_MIN_SNG_PREM_OPT As Integer = 20000
        ''' <summary>
        ''' Hard ceiling for the single premium alone and for the premium plus both top-ups
        ''' together.
        ''' </summary>
        Public Const FKP_MAX_SNG_PREM_OPT As Integer = 1000000

        ''' <summary>
        ''' GetGuaranteePeriodRange subtracts the retirement age from this value to get the longest
        ''' guarantee period, then caps the result at FKP_MAX_TERM_GTD_PERIOD.
        ''' </summary>
        Public Const FKP_MAX_AGE_GTD_PERIOD As Integer = 85
        Public Const FKP_MAX_TERM_GTD_PERIOD As Integer = 23
        Public Const FKP_MIN_AGE_GTD_PERIOD As Integer = 0
        Public Const FKP_DEFAULT_GTD_PERIOD As Integer = 5

        ''' <summary>
        ''' Smallest partial surrender that either surrender value check accepts.
        ''' </summary>
        Public Const FKP_MIN_PART_SURR_AMOUNT As Integer = 250
        ''' <summary>
        ''' Share of the contributions that is available for surrender, applied as value * 95 / 100
        ''' before the buffer is subtracted.
        ''' </summary>
        Public Const FKP_MAX_PART_SURR_PERCENT As Double = 95
        ''' <summary>
        ''' Amount held back after the percentage is applied; IsValid_PartSurr1Value shows a worked
        ''' figure.
        ''' </summary>
        Public Const FKP_MIN_PART_SURR_BUFFER As Integer = 1500

        ''' <summary>
        ''' Ages above FKP_MAX_AGE but below this value get the specific maximum-age text; at 110 or
        ''' more, the general text is used instead.
        ''' </summary>
        Public Const FKP_MAX_ENTRY_AGE_MSG_LIMIT As Integer = 110

        ''' <summary>
        ''' Net and gross sets of four values each, followed by defaults and further four-value
        ''' sets. Within a set, some members are Double and others are Integer, so any arithmetic
        ''' that mixes them widens the result to Double.
        ''' </summary>
        Public Const FKP_NET_GROWTH_RATE_1_1 As Integer = 2
        Public Const FKP_NET_GROWTH_RATE_1_2 As Double = 4
        Public Const FKP_NET_GROWTH_RATE_1_3 As Integer = 6
        Public Const FKP_NET_GROWTH_RATE_1_4 As Integer = 8
        Public Const FKP_NET_GROWTH_RATE_2_1 As Integer = 0
        Public Const FKP_NET_GROWTH_RATE_2_2 As Double = 3
        Public Const FKP_NET_GROWTH_RATE_2_3 As Integer = 5
        Public Const FKP_NET_GROWTH_RATE_2_4 As Integer = 7

        Public Const FKP_GROSS_GROWTH_RATE_1_1 As Integer = 0
        Public Const FKP_GROSS_GROWTH_RATE_1_2 As Double = 3
        Public Const FKP_GROSS_GROWTH_RATE_1_3 As Integer = 6
        Public Const FKP_GROSS_GROWTH_RATE_1_4 As Integer = 9
        Public Const FKP_GROSS_GROWTH_RATE_2_1 As Integer = 2
        Public Const FKP_GROSS_GROWTH_RATE_2_2 As Double = 4
        Public Const FKP_GROSS_GROWTH_RATE_2_3 As Integer = 6
        Public Const FKP_GROSS_GROWTH_RATE_2_4 As Integer = 8

        Public Const FKP_DEFAULT_NET_GROWTH_RATE_1 As Integer = 6
        Public Const FKP_DEFAULT_NET_GROWTH_RATE_2 As Integer = 5
        Public Const FKP_DEFAULT_GROSS_GROWTH_RATE_1 As Integer = 6
        Public Const FKP_DEFAULT_GROSS_GROWTH_RATE_2 As Integer = 6

        Public Const FKP_DEFAULT_GROWTH_RATE_1 As Integer = 0
        Public Const FKP_DEFAULT_GROWTH_RATE_2 As Double = 1.5
        Public Const FKP_DEFAULT_GROWTH_RATE_3 As Integer = 6
        Public Const FKP_DEFAULT_GROWTH_RATE_4 As Integer = 8

        Public Const FKP_OPTIONAL_GROWTH_RATE_1 As Double = 1.5
        Public Const FKP_OPTIONAL_GROWTH_RATE_2 As Integer = 4
        Public Const FKP_OPTIONAL_GROWTH_RATE_3 As Integer = 6
        Public Const FKP_OPTIONAL_GROWTH_RATE_4 As Integer = 8

        Public Const CRK2_GROWTH_RATE_1 As Double = 1
        Public Const CRK2_GROWTH_RATE_2 As Integer = 2
        Public Const CRK2_GROWTH_RATE_3 As Integer = 3
        Public Const CRK2_GROWTH_RATE_4 As Integer = 4

        Public Const CRK3_GROWTH_RATE_1 As Double = 0
        Public Const CRK3_GROWTH_RATE_2 As Integer = 2
        Public Const CRK3_GROWTH_RATE_3 As Integer = 4
        Public Const CRK3_GROWTH_RATE_4 As Integer = 5

        Public Const CRK4_GROWTH_RATE_1 As Double = 0
        Public Const CRK4_GROWTH_RATE_2 As Integer = 2
        Public Const CRK4_GROWTH_RATE_3 As Integer = 5
        Public Const CRK4_GROWTH_RATE_4 As Integer = 6

        Public Const CRK5_GROWTH_RATE_1 As Double = -1
        Public Const CRK5_GROWTH_RATE_2 As Integer = 2
        Public Const CRK5_GROWTH_RATE_3 As Integer = 5
        Public Const CRK5_GROWTH_RATE_4 As Integer = 7

#End Region

        'returns product name
        Public Shared Function GetProductDisplayName() As String
            ' The same fixed display name is returned on every call.
            Return "Flexibler Kapitalplan"
        End Function

        ''' <summary>
        ''' Runs every field check in a fixed order and combines their results. The birth-date
        ''' result is assigned rather than merged, so it replaces the ValidationResult created above
        ''' before anything is added to it. Each later field check is merged whatever the earlier
        ''' outcome, so one call reports problems across all fields; only the fund check waits for a
        ''' still-valid combined result.
        ''' </summary>
        Public Shared Function IsValidQuoteInput(quoteInput As FKP_Input) As ValidationResult

            Dim valres As New ValidationResult
            valres.IsValid = True

            'FKP
            valres = IsValid_DateOfBirth(quoteInput)
            valres.Merge(IsValid_PolicyStartDate(quoteInput))
            valres.Merge(IsValid_Premium(quoteInput))
            valres.Merge(IsValid_DurationCode(quoteInput))
            valres.Merge(IsValid_Topup1(quoteInput))
            valres.Merge(IsValid_Topup2(quoteInput))
            valres.Merge(IsValid_PartSurrender1(quoteInput))
            valres.Merge(IsValid_PartSurrender2(quoteInput))
            valres.Merge(IsValid_RegularIncome(quoteInput))
            ' Because of this gate, fund problems appear only on a request whose other fields all
            ' pass, so correcting other fields can reveal new fund errors.
            If valres.IsValid Then
                'Check funds after all product specific info validation because this is most compute intensive
                valres.Merge(IsValid_Funds(quoteInput))
            End If

            Return valres

        End Function

        ''' <summary>
        ''' Checks the calculated quote rather than the request. The branches form one If/ElseIf
        ''' chain, so at most one message is returned. A negative fund flag takes priority over the
        ''' minimum flag, which takes priority over the maximum flag. The regular-income limit is
        ''' checked only when none of the three flags is set.
        ''' </summary>
        Public Shared Function IsValidQuoteOutput(quoteInput As FKP_Input, quoteOutput As FKP_Output) As ValidationResult

            Dim valres As New ValidationResult
            Dim valmessage As String
            valres.IsValid = True

            If quoteOutput.IsNegativeFENTATIAFund Then
                valres.IsValid = False
                valmessage = "Die Beitragssumme reicht nicht aus, um den gewählten Versicherungsschutz über die gesamte Aufschubzeit aufrecht zu erhalten. Bitte verlängern Sie die Beitragszahlungsdauer."
                valres.Messages.Add(New ValidationMessage("QuoteOutput", GenericErrorNo.FKP_IsNegativeFENTATIAFund, valmessage, ErrorSeverity.Error))
            ElseIf quoteOutput.MinInvoked Then
                valres.IsValid = False
                valmessage = GetText(6713)
                valres.Messages.Add(New ValidationMessage("QuoteOutput", GenericErrorNo.FKP_FENTATIAMinInvoked, valmessage, ErrorSeverity.Error))
            ElseIf quoteOutput.MaxInvoked Then
                valres.IsValid = False
                valmessage = GetText(6714)
                valres.Messages.Add(New ValidationMessage("QuoteOutput", GenericErrorNo.FKP_FENTATIAMaxInvoked, valmessage, ErrorSeverity.Error))
            ElseIf quoteInput.SinglePremiumRegularIncome > 0 Then
                ' The calculated maximum drawdown must be above 250 before any requested income
                ' can pass. Example: a request of 400 with a maximum of 300 fails, and the message
                ' quotes 300; a request of 200 with the same maximum passes. With a maximum of 250
                ' or less, every positive request fails, and the message adds a further text.
                If quoteOutput.MaxRegularDrawdownValue > FKP_MIN_REG_INCOME Then
                    If quoteOutput.MaxRegularDrawdownValue < quoteInput.SinglePremiumRegularIncome Then
                        valres.IsValid = False
                        valmessage = String.Format("{0} {1} wählen.", GetText(6718), quoteOutput.MaxRegularDrawdownValue.ToEuroStringFormat)
                        valres.Messages.Add(New ValidationMessage("QuoteOutput", GenericErrorNo.FKP_MaxRegularDrawdownValue, valmessage, ErrorSeverity.Error))
                    End If
                Else
                    valres.IsValid = False
                    valmessage = String.Format("{0} {1} wählen. {2}", GetText(6718), quoteOutput.MaxRegularDrawdownValue.ToEuroStringFormat, GetText(6723))
                    valres.Messages.Add(New ValidationMessage("QuoteOutput", GenericErrorNo.FKP_MinRegularDrawdownValue, valmessage, ErrorSeverity.Error))
                End If
            End If

            Return valres
        End Function

        ''' <summary>
        ''' Called only from IsValidQuoteInput, after all other checks passed. Tests in order that a
        ''' fund selection exists, that at most MAX_NO_OF_FUNDS funds are assigned, and that their
        ''' percentages total exactly 100; only the first failing rule adds a message. Example: 3
        ''' funds totalling 99 fail the percentage rule, while 11 funds fail the count rule whatever
        ''' their total.
        ''' </summary>
        Private Shared Function IsValid_Funds(quoteInput As FKP_Input) As ValidationResult
            Dim valres As New ValidationResult
            valres.IsValid = True

            If quoteInput.FundSelection.HasValue Then
                If quoteInput.totalNumberOfAssignedFunds <= MAX_NO_OF_FUNDS Then
                    If quoteInput.TotalPrecentOfAssignedFunds <> 100 Then
                        valres.IsValid = False
                        valres.Messages.Add(New ValidationMessage("Funds", GenericErrorNo.FKP_FundsStatus, FKP_Messages.FundsPercentageNotValid, ErrorSeverity.Error))
                    End If
                Else
                    valres.Messages.Add(New ValidationMessage("Funds", GenericErrorNo.FKP_FundsStatus, FKP_Messages.FundCountNotValid, ErrorSeverity.Error))
                    valres.IsValid = False
                End If
            Else
                valres.Messages.Add(New ValidationMessage("Funds", GenericErrorNo.FKP_FundsStatus, FKP_Messages.NoFundSelection, ErrorSeverity.Error))
                valres.IsValid = False
            End If

            Return valres
        End Function

        ''' <summary>
        ''' Validates the insured person's birth date in stages, each run only if everything before
        ''' it passed: presence, a future birth date not after the start date, a birth date after
        ''' the start date, and finally the age limits. A missing start date skips the start-date
        ''' comparisons and the age check, so that fault is reported only by
        ''' IsValid_PolicyStartDate.
        ''' </summary>
        Public Shared Function IsValid_DateOfBirth(quoteInput As FKP_Input) As ValidationResult

            Dim valres As New ValidationResult
            Dim valmessage As String
            valres.IsValid = True

            If Not quoteInput.LifeAssured.DateOfBirth.HasValue Then
                valres.IsValid = False
                valmessage = GetText(518)
                valres.Messages.Add(New ValidationMessage("DateOfBirth", GenericErrorNo.FKP_DateOfBirth, valmessage, ErrorSeverity.Error))
            End If

            If valres.IsValid Then
                ' A birth date later than today fails here only if it is still on or before the
                ' start date. A future birth date after the start date falls through to the next
                ' rule instead, so each case gets its own error number.
                If quoteInput.LifeAssured.DateOfBirth.Value > Date.Today Then
                    ' Both operands are nullable here. With no start date, the lifted comparison
                    ' yields Nothing, which If treats as False, so no message is added.
                    If quoteInput.LifeAssured.DateOfBirth <= quoteInput.PolicyStartDate Then
                        valres.IsValid = False
                        valmessage = GetText(14037)
                        valres.Messages.Add(New ValidationMessage("DateOfBirth", GenericErrorNo.FKP_DateOfBirthFuture1, valmessage, ErrorSeverity.Error))
                    End If
                End If
            End If

            If valres.IsValid Then
                ' Reads PolicyStartDate.Value only when a start date is present; a missing start
                ' date is reported by the start-date check.
                If quoteInput.PolicyStartDate.HasValue AndAlso quoteInput.LifeAssured.DateOfBirth.Value > quoteInput.PolicyStartDate.Value Then
                    valres.IsValid = False
                    valmessage = GetText(14038)
                    valres.Messages.Add(New ValidationMessage("DateOfBirth", GenericErrorNo.FKP_DateOfBirthFuture2, valmessage, ErrorSeverity.Error))
                End If
            End If

            If valres.IsValid AndAlso quoteInput.PolicyStartDate.HasValue Then
                ' Replacing instead of merging drops nothing, because reaching here means no
                ' message was added yet. The age needs the start date too.
                valres = IsValid_AgeAtCommencement(quoteInput)
            End If

            Return valres
        End Function

        ''' <summary>
        ''' Validates the start date, then applies the birth-after-start rule and the age limits, as
        ''' the birth-date check does, so either field can report the same age problem. The allowed
        ''' window depends on the applicationMode setting, which is read from configuration on each
        ''' call.
        ''' </summary>
        Public Shared Function IsValid_PolicyStartDate(quoteInput As FKP_Input) As ValidationResult

            Dim valres As New ValidationResult
            Dim valmessage As String
            valres.IsValid = True

            ' When the key is missing, mode is Nothing. VB string equality treats Nothing as an
            ' empty string, so it does not match MODE_INTERNAL, and the external window applies.
            Dim mode As String = System.Configuration.ConfigurationManager.AppSettings("applicationMode")
            Dim minStartDate = GetDefaultPolicyStartDate()

            If Not quoteInput.PolicyStartDate.HasValue Then
                valmessage = GetText(518)
                valres.IsValid = False
                valres.Messages.Add(New ValidationMessage("PolicyStartDate", GenericErrorNo.FKP_PolStartDate, valmessage, ErrorSeverity.Error))
            End If

            If valres.IsValid Then
                ' Internal mode accepts a start from three months before today up to one year
                ' after today; whether the two edges count depends on IsBetween.
                If mode = MODE_INTERNAL Then
                    If Not quoteInput.PolicyStartDate.Value.IsBetween(DateTime.Today.AddMonths(-3), DateTime.Today.AddYears(1)) Then
                        valmessage = GetText(503)
                        valres.IsValid = False
                        valres.Messages.Add(New ValidationMessage("PolicyStartDate", GenericErrorNo.FKP_PolStartDateRange, valmessage, ErrorSeverity.Error))
                    End If
                Else
                    ' Outside internal mode, the start must be tomorrow or later and no more than
                    ' one year from today, with both edges included; a start of today fails. The
                    ' empty Then branch leaves the valid case untouched.
                    If quoteInput.PolicyStartDate.Value >= DateTime.Today.AddDays(1) AndAlso quoteInput.PolicyStartDate <= DateTime.Today.AddYears(1) Then

                    Else
                        valmessage = GetText(503)
                        valres.IsValid = False
                        valres.Messages.Add(New ValidationMessage("PolicyStartDate", GenericErrorNo.FKP_PolStartDateRange, valmessage, ErrorSeverity.Error))
                    End If
                End If
            End If

            ' Every failure above, whether a missing date or one out of range, also gets this
            ' general message under the same field, so a failing start date carries two messages.
            If Not valres.IsValid Then
                valmessage = GetText(518)
                valres.Messages.Add(New ValidationMessage("PolicyStartDate", GenericErrorNo.FKP_PolStartDate, valmessage, ErrorSeverity.Error))
            End If

            If valres.IsValid Then
                ' Same birth-after-start rule as the birth-date check, reported under the
                ' start-date field. DateOfBirth.Value is read only when a birth date is present.
                If quoteInput.LifeAssured.DateOfBirth.HasValue AndAlso quoteInput.LifeAssured.DateOfBirth.Value > quoteInput.PolicyStartDate.Value Then
                    valres.IsValid = False
                    valmessage = GetText(14038)
                    valres.Messages.Add(New ValidationMessage("PolicyStartDate", GenericErrorNo.FKP_DateOfBirthFuture1, valmessage, ErrorSeverity.Error))
                End If
            End If

            ' valres can be replaced here only because it is still valid and holds no messages.
            ' The birth date is tested because the age check needs it as well.
            If valres.IsValid AndAlso quoteInput.LifeAssured.DateOfBirth.HasValue Then
                valres = IsValid_AgeAtCommencement(quoteInput)
            End If

            Return valres
        End Function

        ''' <summary>
        ''' Sorts the single premium into four cases, using the first branch that matches. Zero
        ''' fails with its own fixed text. From 2,500 up to but not including 20,000, only an Info
        ''' message is added and the result stays valid. Any other amount below 20,000 fails, which
        ''' covers 1 to 2,499 and negative amounts; so does any amount above 1,000,000. Example:
        ''' 5,000 gives Info, 1,000 fails, 1,000,001 fails, and 20,000 and 1,000,000 pass with no
        ''' message.
        ''' </summary>
        Public Shared Function IsValid_Premium(quoteInput As FKP_Input) As ValidationResult

            Dim valres As New ValidationResult
            Dim valmessage As String
            valres.IsValid = True

            If quoteInput.SinglePremium = 0 Then
                valmessage = "Ungültiger Wert Einmalbeitrag"
                valres.IsValid = False
                valres.Messages.Add(New ValidationMessage("SinglePremium", GenericErrorNo.FKP_SinglePremium, valmessage, ErrorSeverity.Error))
            ElseIf quoteInput.SinglePremium >= FKP_MIN_SNG_PREM_TOPUP And quoteInput.SinglePremium < FKP_MIN_SNG_PREM_OPT Then
                valres.Messages.Add(New ValidationMessage("SinglePremium", GenericErrorNo.FKP_SinglePremiumOutOfBounds, GetText(6709), ErrorSeverity.Info))
            ElseIf quoteInput.SinglePremium < FKP_MIN_SNG_PREM_OPT OrElse quoteInput.SinglePremium > FKP_MAX_SNG_PREM_OPT Then
                valmessage = GetText(6709)
                valres.IsValid = False
                valres.Messages.Add(New ValidationMessage("SinglePremium", GenericErrorNo.FKP_SinglePremiumOutOfBounds, valmessage, ErrorSeverity.Error))
            End If

            Return valres

        End Function

        ''' <summary>
        ''' Checks the chosen retirement age and term and reports only the first failing rule.
        ''' RetirementAge must lie from 20 to 85. The wording of that message depends on whether
        ''' DurationCode is 0, the by-age mode in GetRetireDurationCodeRange, or another code, the
        ''' term-in-years mode. Next, the term must be at least 60 months. Finally, a person younger
        ''' than 5 at commencement may not retire after 70.
        ''' </summary>
        Public Shared Function IsValid_DurationCode(quoteInput As FKP_Input) As ValidationResult

            Dim valres As New ValidationResult
            Dim valmessage As String
            valres.IsValid = True

            If quoteInput.RetirementAge < FKP_MIN_RETIRE_AGE_SP OrElse
               quoteInput.RetirementAge > FKP_MAX_RETIRE_AGE Then
                valres.IsValid = False
                If quoteInput.DurationCode = 0 Then
                    valmessage = "Bitte geben Sie das Alter bei Rentenbeginn ein - mind. 20 / max. 85"
                Else
                    valmessage = "Bitte geben Sie einen gültigen Wert für das Feld Jahre ein."
                End If
                valres.Messages.Add(New ValidationMessage("DurationCode", GenericErrorNo.FKP_DurationCodeLessThan, valmessage, ErrorSeverity.Error))
            ElseIf quoteInput.PolicyTermMonths < 60 Then
                valres.IsValid = False
                valmessage = "Bitte geben Sie einen gültigen Wert für das Feld Jahre ein."
                valres.Messages.Add(New ValidationMessage("DurationCode", GenericErrorNo.FKP_DurationCodeRange, valmessage, ErrorSeverity.Error))
            ElseIf quoteInput.AgeAtCommencement < 5 AndAlso quoteInput.RetirementAge > FKP_MAX_RETIRE_AGE_UNDER5 Then
                valres.IsValid = False
                valmessage = "Bitte beachten Sie, dass für Kinder im Alter 0 bis 4 lediglich die Ablaufwerte bis zum 70. Lebensjahr dargestellt werden. Natürlich ist der späteste Rentenbeginn der Jahrestag des Versicherungsbeginns, der dem 85. Geburtstag der versicherten Person folgt."
                valres.Messages.Add(New ValidationMessage("DurationCode", GenericErrorNo.FKP_DurationCodeAgeRange, valmessage, ErrorSeverity.Error))
            End If

            Return valres

        End Function

        ''' <summary>
        ''' Applies the age limits to AgeAtCommencement; it is reached only from the birth-date and
        ''' start-date checks, once both dates are present and in order. Each rule runs only while
        ''' the result is still valid, so at most one error is added. The last rule, for ages under
        ''' 18, adds an Info message without failing.
        ''' </summary>
        Private Shared Function IsValid_AgeAtCommencement(quoteInput As FKP_Input) As ValidationResult

            Dim valres As New ValidationResult
            Dim valmessage As String
            Dim ageAtCommencement As Integer
            valres.IsValid = True

            ageAtCommencement = quoteInput.AgeAtCommencement

            If valres.IsValid AndAlso ageAtCommencement < FKP_MIN_AGE Then
                valres.IsValid = False
                valmessage = GetText(6710)
                valres.Messages.Add(New ValidationMessage("DateOfBirth", GenericErrorNo.FKP_MinDOB, valmessage, ErrorSeverity.Error))
            End If

            If valres.IsValid AndAlso ageAtCommencement > FKP_MAX_AGE Then
                valres.IsValid = False
                ' Ages from 80 to 109 get the specific maximum-age text; ages of 110 or more get
                ' the general text.
                If ageAtCommencement < FKP_MAX_ENTRY_AGE_MSG_LIMIT Then
                    valmessage = GetText(6711)
                Else
                    valmessage = GetText(518)
                End If
                valres.Messages.Add(New ValidationMessage("DateOfBirth", GenericErrorNo.FKP_MaxDOB, valmessage, ErrorSeverity.Error))
            End If

            ' FKP_MIN_AGE + 5 is 5, so this is the same under-5 rule that IsValid_DurationCode
            ' applies, reported here under the birth-date field with its own error number.
            If valres.IsValid AndAlso ageAtCommencement < FKP_MIN_AGE + 5 AndAlso quoteInput.RetirementAge > FKP_MAX_RETIRE_AGE_UNDER5 Then
                valres.IsValid = False
                valmessage = "Bitte beachten Sie, dass für Kinder im Alter 0 bis 4 lediglich die Ablaufwerte bis zum 70. Lebensjahr dargestellt werden. Natürlich ist der späteste Rentenbeginn der Jahrestag des Versicherungsbeginns, der dem 85. Geburtstag der versicherten Person folgt."
                valres.Messages.Add(New ValidationMessage("DateOfBirth", GenericErrorNo.FKP_DOBAgeRange, valmessage, ErrorSeverity.Error))
            End If

            ' Example: age 16 passes every rule above and returns valid with one Info message.
            If valres.IsValid AndAlso ageAtCommencement < FKP_MIN_POLICY_HOLDER_AGE Then
                valmessage = GetText(6712)
                valres.Messages.Add(New ValidationMessage("DateOfBirth", GenericErrorNo.FKP_MinPolicyHolderAge, valmessage, ErrorSeverity.Info))
            End If

            Return valres

        End Function

        ''' <summary>
        ''' Checks the timing of top-up 1. TopUpMonth1 and TopUpYear1 are calendar parts;
        ''' SinglePremiumTopUp1Mth is a month count compared with the other ...Mth fields. Month and
        ''' year must be given together. With both given, the count must be positive, the first day
        ''' of that calendar month must lie within the allowed window, and the count must come
        ''' before top-up 2's count when top-up 2 has one. The window and order rules run only while
        ''' nothing has failed yet.
        ''' </summary>
        Public Shared Function IsValid_Topup1Date(quoteInput As FKP_Input) As ValidationResult
            Dim valres As New ValidationResult

            Dim valmessage As String
            valres.IsValid = True

            If quoteInput.TopUpMonth1 > 0 Then
                If quoteInput.TopUpYear1 > 0 Then
                    If quoteInput.SinglePremiumTopUp1Mth <= 0 Then
                        valres.IsValid = False
                        valmessage = GetText(7301)
                        valres.Messages.Add(New ValidationMessage("Topup1Date", GenericErrorNo.FKP_TopUp1Range, valmessage, ErrorSeverity.Error))
                    End If

                    ' The date is built even after the count check failed, so month and year must
                    ' always form a valid date. The window check below reads
                    ' PolicyStartDate.Value, so it needs a start date.
                    Dim topupStart As DateTime = New DateTime(quoteInput.TopUpYear1, quoteInput.TopUpMonth1, 1)

                    If valres.IsValid Then
                        ' The window runs from 12 months after the start to 60 months before the
                        ' end of the term, both ends included. Example: a 240-month term allows
                        ' top-ups from 12 to 180 months after the start. With a 60-month term, the
                        ' upper bound falls before the lower one, so every date fails.
                        If topupStart > quoteInput.PolicyStartDate.Value.AddMonths(quoteInput.PolicyTermMonths - 60) Or
                            topupStart < quoteInput.PolicyStartDate.Value.AddMonths(12) Then
                            valres.IsValid = False
                            valmessage = GetText(7301)
                            valres.Messages.Add(New ValidationMessage("Topup1Date", GenericErrorNo.FKP_TopUp1DateRange, valmessage, ErrorSeverity.Error))
                        End If
                    End If

                    If valres.IsValid Then
                        ' Order is checked only when top-up 2 has a positive count. Equal counts
                        ' fail, so the two top-ups cannot share a month.
                        If Not (quoteInput.SinglePremiumTopUp2Mth <= 0) Then
                            If quoteInput.SinglePremiumTopUp1Mth >= quoteInput.SinglePremiumTopUp2Mth Then
                                valres.IsValid = False
                                valmessage = GetText(7301)
                                valres.Messages.Add(New ValidationMessage("Topup1Date", GenericErrorNo.FKP_TopUp1Range, valmessage, ErrorSeverity.Error))
                            End If
                        End If
                    End If
                Else
                    ' A month without a year fails whenever an amount is set; when this runs from
                    ' IsValid_Topup1, the amount is always positive here.
                    If quoteInput.SinglePremiumTopUp1 > 0 Then
                        valres.IsValid = False
                        valmessage = GetText(7301)
                        valres.Messages.Add(New ValidationMessage("Topup1Date", GenericErrorNo.FKP_TopUp1Range, valmessage, ErrorSeverity.Error))
                    End If
                End If
            Else
                ' A year without a month always fails.
                If quoteInput.TopUpYear1 > 0 Then
                    valres.IsValid = False
                    valmessage = GetText(7301)
                    valres.Messages.Add(New ValidationMessage("Topup1Date", GenericErrorNo.FKP_TopUp1Range, valmessage, ErrorSeverity.Error))
                End If
            End If

            Return valres

        End Function

        ''' <summary>
        ''' Checks the amount of top-up 1: it must be at least 2,500, and the premium plus both
        ''' top-ups must total at most 1,000,000. Both rules run, so both messages can appear.
        ''' Example: a premium of 990,000 with top-ups of 5,000 and 6,000 totals 1,001,000 and fails
        ''' the total rule, even though each top-up meets the minimum.
        ''' </summary>
        Public Shared Function IsValid_Topup1Value(quoteInput As FKP_Input) As ValidationResult

            Dim valres As New ValidationResult
            Dim valmessage As String
            valres.IsValid = True

            If quoteInput.SinglePremiumTopUp1 < FKP_MIN_SNG_PREM_TOPUP Then
                valres.IsValid = False
                valmessage = GetText(6715)
                valres.Messages.Add(New ValidationMessage("SinglePremiumTopUp1", GenericErrorNo.FKP_SinglePremiumTopUp1, valmessage, ErrorSeverity.Error))
            End If

            If quoteInput.SinglePremiumTopUp1 + quoteInput.SinglePremiumTopUp2 + quoteInput.SinglePremium > FKP_MAX_SNG_PREM_OPT Then
                valres.IsValid = False
                valmessage = GetText(6715)
                valres.Messages.Add(New ValidationMessage("SinglePremiumTopUp1", GenericErrorNo.FKP_SinglePremiumTopUp1, valmessage, ErrorSeverity.Error))
            End If

            Return valres

        End Function

        ''' <summary>
        ''' Checks the timing of top-up 2 with the same month-and-year pairing and the same window
        ''' as top-up 1, from 12 months after the start to 60 months before the end of the term. Its
        ''' count must also be after top-up 1's. Unlike the top-up 1 check, the window check runs
        ''' even after the order rule failed, so both messages can be added.
        ''' </summary>
        Public Shared Function IsValid_Topup2Date(quoteInput As FKP_Input) As ValidationResult
            Dim valres As New ValidationResult

            Dim valmessage As String
            valres.IsValid = True

            If quoteInput.TopUpMonth2 > 0 Then
                If quoteInput.TopUpYear2 > 0 Then

                    ' With a top-up 1 count of 0, any positive top-up 2 count passes; equal counts
                    ' fail.
                    If quoteInput.SinglePremiumTopUp2Mth <= quoteInput.SinglePremiumTopUp1Mth Then
                        valres.IsValid = False
                        valmessage = GetText(7302)
                        valres.Messages.Add(New ValidationMessage("Topup2Date", GenericErrorNo.FKP_TopUp2Range, valmessage, ErrorSeverity.Error))
                    End If

                    ' As for top-up 1, the month and year must form a valid date, and a start date
                    ' must be present.
                    Dim topupStart As DateTime = New DateTime(quoteInput.TopUpYear2, quoteInput.TopUpMonth2, 1)

                    If topupStart > quoteInput.PolicyStartDate.Value.AddMonths(quoteInput.PolicyTermMonths - 60) Or
                            topupStart < quoteInput.PolicyStartDate.Value.AddMonths(12) Then
                        valres.IsValid = False
                        valmessage = GetText(7302)
                        valres.Messages.Add(New ValidationMessage("Topup2Date", GenericErrorNo.FKP_TopUp2Range, valmessage, ErrorSeverity.Error))
                    End If
                Else
                    If quoteInput.SinglePremiumTopUp2 > 0 Then
                        valres.IsValid = False
                        valmessage = GetText(7302)
                        valres.Messages.Add(New ValidationMessage("Topup2Date", GenericErrorNo.FKP_TopUp2Range, valmessage, ErrorSeverity.Error))
                    End If
                End If
            Else
                If quoteInput.TopUpYear2 > 0 Then
                    valres.IsValid = False
                    valmessage = GetText(7302)
                    valres.Messages.Add(New ValidationMessage("Topup2Date", GenericErrorNo.FKP_TopUp2Range, valmessage, ErrorSeverity.Error))
                End If
            End If

            Return valres

        End Function

        ''' <summary>
        ''' Applies the top-up 1 amount rules to top-up 2, reported under the SinglePremiumTopUp2
        ''' field but with top-up 1's error number.
        ''' </summary>
        Public Shared Function IsValid_Topup2Value(quoteInput As FKP_Input) As ValidationResult

            Dim valres As New ValidationResult
            Dim valmessage As String
            valres.IsValid = True

            If quoteInput.SinglePremiumTopUp2 < FKP_MIN_SNG_PREM_TOPUP Then
                valres.IsValid = False
                valmessage = GetText(6715)
                valres.Messages.Add(New ValidationMessage("SinglePremiumTopUp2", GenericErrorNo.FKP_SinglePremiumTopUp1, valmessage, ErrorSeverity.Error))
            End If

            ' The total includes both top-ups and the premium, so an over-limit total is reported
            ' by each top-up whose timing check passed.
            If quoteInput.SinglePremiumTopUp1 + quoteInput.SinglePremiumTopUp2 + quoteInput.SinglePremium > FKP_MAX_SNG_PREM_OPT Then
                valres.IsValid = False
                valmessage = GetText(6715)
                valres.Messages.Add(New ValidationMessage("SinglePremiumTopUp2", GenericErrorNo.FKP_SinglePremiumTopUp1, valmessage, ErrorSeverity.Error))
            End If

            Return valres

        End Function

        ''' <summary>
        ''' Checks the timing of partial surrender 1. Month and year must be given together, the
        ''' month count must be above 13, the first day of that calendar month must not be later
        ''' than the start plus the full term, and the count must come before surrender 2's when
        ''' surrender 2 has one. Unlike top-ups, there is no lower date bound, only the floor on the
        ''' count.
        ''' </summary>
        Public Shared Function IsValid_PartSurr1Date(quoteInput As FKP_Input) As ValidationResult

            Dim valres As New ValidationResult
            Dim valmessage As String
            valres.IsValid = True

            If quoteInput.PartialSurrMonth1 > 0 Then
                If quoteInput.PartialSurrYear1 > 0 Then
                    ' Example: a count of 13 fails and 14 passes.
                    If quoteInput.SinglePremiumPartSurrender1Mth <= 13 Then
                        valres.IsValid = False
                        valmessage = GetText(7303)
                        valres.Messages.Add(New ValidationMessage("PartSurr1Date", GenericErrorNo.FKP_TopUp1DateRange, valmessage, ErrorSeverity.Error))
                    End If

                    Dim psStart As DateTime = New DateTime(quoteInput.PartialSurrYear1, quoteInput.PartialSurrMonth1, 1)

                    If valres.IsValid Then
                        ' The end bound uses the whole term, not the term minus 60 months as for
                        ' top-ups: a 120-month term allows dates up to 120 months after the start.
                        If psStart > quoteInput.PolicyStartDate.Value.AddMonths(quoteInput.PolicyTermMonths) Then
                            valres.IsValid = False
                            valmessage = GetText(7303)
                            valres.Messages.Add(New ValidationMessage("PartSurr1Date", GenericErrorNo.FKP_TopUp1DateRange, valmessage, ErrorSeverity.Error))
                        End If
                    End If

                    If valres.IsValid Then
                        If Not (quoteInput.SinglePremiumPartSurrender2Mth <= 0) Then
                            If quoteInput.SinglePremiumPartSurrender1Mth >= quoteInput.SinglePremiumPartSurrender2Mth Then
                                valres.IsValid = False
                                valmessage = GetText(7303)
                                valres.Messages.Add(New ValidationMessage("PartSurr1Date", GenericErrorNo.FKP_TopUp1DateRange, valmessage, ErrorSeverity.Error))
                            End If
                        End If
                    End If

                Else
                    ' A month without a year fails when an amount is set; a year without a month
                    ' always fails.
                    If quoteInput.SinglePremiumPartSurrender1 > 0 Then
                        valres.IsValid = False
                        valmessage = GetText(7303)
                        valres.Messages.Add(New ValidationMessage("PartSurr1Date", GenericErrorNo.FKP_TopUp1DateRange, valmessage, ErrorSeverity.Error))
                    End If
                End If
            Else
                If quoteInput.PartialSurrYear1 > 0 Then
                    valres.IsValid = False
                    valmessage = GetText(7303)
                    valres.Messages.Add(New ValidationMessage("PartSurr1Date", GenericErrorNo.FKP_TopUp1DateRange, valmessage, ErrorSeverity.Error))
                End If
            End If

            Return valres

        End Function

        ''' <summary>
        ''' Limits partial surrender 1 to what the contributions allow at that point. The balance
        ''' counts the single premium plus each top-up whose month count comes strictly before the
        ''' surrender's. The total is cut to 95 percent, the 1,500 buffer is subtracted, and
        ''' Convert.ToInt32 rounds to the nearest whole number, with halves going to the even
        ''' neighbour. Example: a premium of 50,000 and a 10,000 top-up at month 12, with the
        ''' surrender at month 24, give 60,000 * 95 / 100 - 1,500 = 55,500. A surrender of 55,500
        ''' passes; 55,501 fails.
        ''' </summary>
        Public Shared Function IsValid_PartSurr1Value(quoteInput As FKP_Input) As ValidationResult

            Dim valres As New ValidationResult
            Dim valmessage As String
            Dim fundBalanceAtCancellation As Double
            valres.IsValid = True

            If quoteInput.SinglePremiumPartSurrender1 < FKP_MIN_PART_SURR_AMOUNT Then
                valres.IsValid = False
                valmessage = GetText(6722)
                valres.Messages.Add(New ValidationMessage("SinglePremiumPartSurrender1", GenericErrorNo.FKP_PartSurr1Value, valmessage, ErrorSeverity.Error))
            End If

            ' Only contributions enter the balance; no growth is applied, and a top-up in the same
            ' month as the surrender is not counted.
            fundBalanceAtCancellation = quoteInput.SinglePremium

            If quoteInput.SinglePremiumTopUp1 > 0 Then
                If quoteInput.SinglePremiumTopUp1Mth < quoteInput.SinglePremiumPartSurrender1Mth Then
                    fundBalanceAtCancellation += quoteInput.SinglePremiumTopUp1
                End If
            End If

            If quoteInput.SinglePremiumTopUp2 > 0 Then
                If quoteInput.SinglePremiumTopUp2Mth < quoteInput.SinglePremiumPartSurrender1Mth Then
                    fundBalanceAtCancellation += quoteInput.SinglePremiumTopUp2
                End If
            End If

            fundBalanceAtCancellation = (fundBalanceAtCancellation * FKP_MAX_PART_SURR_PERCENT / 100) - FKP_MIN_PART_SURR_BUFFER

            If quoteInput.SinglePremiumPartSurrender1 > Convert.ToInt32(fundBalanceAtCancellation) Then
                valres.IsValid = False
                valmessage = GetText(6722)
                valres.Messages.Add(New ValidationMessage("SinglePremiumPartSurrender1", GenericErrorNo.FKP_PartSurr1Value, valmessage, ErrorSeverity.Error))
            End If

            Return valres

        End Function

        ''' <summary>
        ''' Checks the timing of partial surrender 2. Month and year must be given together, the
        ''' month count must be strictly after surrender 1's, and the date must be no later than the
        ''' start plus the full term. The end check runs only when the order rule passed.
        ''' </summary>
        Public Shared Function IsValid_PartSurr2Date(quoteInput As FKP_Input) As ValidationResult

            Dim valres As New ValidationResult
            Dim valmessage As String
            valres.IsValid = True

            If quoteInput.PartialSurrMonth2 > 0 Then
                If quoteInput.PartialSurrYear2 > 0 Then
                    ' No floor of 13 applies here. When surrender 1's count is 0, any positive
                    ' count passes.
                    If quoteInput.SinglePremiumPartSurrender2Mth <= quoteInput.SinglePremiumPartSurrender1Mth Then
                        valres.IsValid = False
                        valmessage = GetText(7304)
                        valres.Messages.Add(New ValidationMessage("PartSurr2Date", GenericErrorNo.FKP_TopUp2DateRange, valmessage, ErrorSeverity.Error))
                    End If

                    Dim psStart As DateTime = New DateTime(quoteInput.PartialSurrYear2, quoteInput.PartialSurrMonth2, 1)

                    If valres.IsValid Then
                        If psStart > quoteInput.PolicyStartDate.Value.AddMonths(quoteInput.PolicyTermMonths) Then
                            valres.IsValid = False
                            valmessage = GetText(7304)
                            valres.Messages.Add(New ValidationMessage("PartSurr2Date", GenericErrorNo.FKP_TopUp2DateRange, valmessage, ErrorSeverity.Error))
                        End If
                    End If

                Else
                    If quoteInput.SinglePremiumPartSurrender2 > 0 Then
                        valres.IsValid = False
                        valmessage = GetText(7304)
                        valres.Messages.Add(New ValidationMessage("PartSurr2Date", GenericErrorNo.FKP_TopUp2DateRange, valmessage, ErrorSeverity.Error))
                    End If
                End If
            Else
                If quoteInput.PartialSurrYear2 > 0 Then
                    valres.IsValid = False
                    valmessage = GetText(7304)
                    valres.Messages.Add(New ValidationMessage("PartSurr2Date", GenericErrorNo.FKP_TopUp2DateRange, valmessage, ErrorSeverity.Error))
                End If
            End If

            Return valres

        End Function

        ''' <summary>
        ''' Builds the same contribution-based ceiling as the surrender 1 check, but counts the
        ''' top-ups that come before surrender 2's month and compares both surrenders together
        ''' against it. Example: a premium of 100,000 with no top-ups gives 100,000 * 95 / 100 -
        ''' 1,500 = 93,500. Surrenders of 50,000 and 40,000 total 90,000 and pass; 50,000 and 45,000
        ''' fail.
        ''' </summary>
        Public Shared Function IsValid_PartSurr2Value(quoteInput As FKP_Input) As ValidationResult

            Dim valres As New ValidationResult
            Dim valmessage As String
            Dim fundBalanceAtCancellation As Double
            valres.IsValid = True

            If quoteInput.SinglePremiumPartSurrender2 < FKP_MIN_PART_SURR_AMOUNT Then
                valres.IsValid = False
                valmessage = GetText(6722)
                valres.Messages.Add(New ValidationMessage("SinglePremiumPartSurrender2", GenericErrorNo.FKP_PartSurr1Value, valmessage, ErrorSeverity.Error))
            End If

            fundBalanceAtCancellation = quoteInput.SinglePremium

            If quoteInput.SinglePremiumTopUp1 > 0 Then
                If quoteInput.SinglePremiumTopUp1Mth < quoteInput.SinglePremiumPartSurrender2Mth Then
                    fundBalanceAtCancellation += quoteInput.SinglePremiumTopUp1
                End If
            End If

            If quoteInput.SinglePremiumTopUp2 > 0 Then
                If quoteInput.SinglePremiumTopUp2Mth < quoteInput.SinglePremiumPartSurrender2Mth Then
                    fundBalanceAtCancellation += quoteInput.SinglePremiumTopUp2
                End If
            End If

            fundBalanceAtCancellation = (fundBalanceAtCancellation * FKP_MAX_PART_SURR_PERCENT / 100) - FKP_MIN_PART_SURR_BUFFER

            If quoteInput.SinglePremiumPartSurrender1 + quoteInput.SinglePremiumPartSurrender2 > Convert.ToInt32(fundBalanceAtCancellation) Then
                valres.IsValid = False
                valmessage = GetText(6722)
                valres.Messages.Add(New ValidationMessage("SinglePremiumPartSurrender2", GenericErrorNo.FKP_PartSurr1Value, valmessage, ErrorSeverity.Error))
            End If

            Return valres

        End Function

        ''' <summary>
        ''' Checks the start of regular income. Month and year must be given together, the start's
        ''' month count must be above 13, and the first day of that calendar month must not be later
        ''' than the policy start plus the full term. When only a month is given, failure depends on
        ''' RegIncomeEndMonth being set; a year without a month always fails.
        ''' </summary>
        Public Shared Function IsValid_RegIncome1Date(quoteInput As FKP_Input) As ValidationResult

            Dim valres As New ValidationResult
            Dim valmessage As String
            valres.IsValid = True

            If quoteInput.RegIncomeBeginMonth > 0 Then
                If quoteInput.RegIncomeBeginYear > 0 Then
                    If quoteInput.SinglePremiumRegularIncomeBeginMth <= 13 Then
                        valres.IsValid = False
                        valmessage = GetText(7303)
                        valres.Messages.Add(New ValidationMessage("RegIncome1Date", GenericErrorNo.FKP_TopUp1DateRange, valmessage, ErrorSeverity.Error))
                    End If

                    Dim psStart As DateTime = New DateTime(quoteInput.RegIncomeBeginYear, quoteInput.RegIncomeBeginMonth, 1)

                    If valres.IsValid Then
                        ' As for partial surrenders, the bound is the start plus the full term,
                        ' and a start date must be present.
                        If psStart > quoteInput.PolicyStartDate.Value.AddMonths(quoteInput.PolicyTermMonths) Then
                            valres.IsValid = False
                            valmessage = GetText(7303)
                            valres.Messages.Add(New ValidationMessage("RegIncome1Date", GenericErrorNo.FKP_TopUp1DateRange, valmessage, ErrorSeverity.Error))
                        End If
                    End If

                    If valres.IsValid Then
                        If Not (quoteInput.SinglePremiumPartSurrender2Mth <= 0) Then
                            If quoteInput.SinglePremiumPartSurrender1Mth >= quoteInput.SinglePremiumPartSurrender2Mth Then
                                valres.IsValid = False
                                valmessage = GetText(7303)
                                valres.Messages.Add(New ValidationMessage("RegIncome1Date", GenericErrorNo.FKP_TopUp1DateRange, valmessage, ErrorSeverity.Error))
                            End If
                        End If
                    End If
                Else
                    If quoteInput.RegIncomeEndMonth > 0 Then
                        valres.IsValid = False
                        valmessage = GetText(7303)
                        valres.Messages.Add(New ValidationMessage("RegIncome1Date", GenericErrorNo.FKP_TopUp1DateRange, valmessage, ErrorSeverity.Error))
                    End If
                End If
            Else
                If quoteInput.RegIncomeBeginYear > 0 Then
                    valres.IsValid = False
                    valmessage = GetText(7303)
                    valres.Messages.Add(New ValidationMessage("RegIncome1Date", GenericErrorNo.FKP_TopUp1DateRange, valmessage, ErrorSeverity.Error))
                End If
            End If

            Return valres

        End Function

        ''' <summary>
        ''' Checks the end of regular income in the same way, except that its month count may equal
        ''' the start's count but may not come before it. A month without a year fails when an
        ''' income amount is set; when this runs from IsValid_RegularIncome, the amount is always
        ''' set.
        ''' </summary>
        Public Shared Function IsValid_RegIncome2Date(quoteInput As FKP_Input) As ValidationResult

            Dim valres As New ValidationResult
            Dim valmessage As String
            valres.IsValid = True

            If quoteInput.RegIncomeEndMonth > 0 Then
                If quoteInput.RegIncomeEndYear > 0 Then
                    ' Example: a start count of 24 with an end count of 24 passes; an end count of
                    ' 23 fails.
                    If quoteInput.SinglePremiumRegularIncomeEndMth < quoteInput.SinglePremiumRegularIncomeBeginMth Then
                        valres.IsValid = False
                        valmessage = GetText(7304)
                        valres.Messages.Add(New ValidationMessage("RegIncome2Date", GenericErrorNo.FKP_TopUp2DateRange, valmessage, ErrorSeverity.Error))
                    End If

                    Dim psStart As DateTime = New DateTime(quoteInput.RegIncomeEndYear, quoteInput.RegIncomeEndMonth, 1)

                    If valres.IsValid Then
                        If psStart > quoteInput.PolicyStartDate.Value.AddMonths(quoteInput.PolicyTermMonths) Then
                            valres.IsValid = False
                            valmessage = GetText(7304)
                            valres.Messages.Add(New ValidationMessage("RegIncome2Date", GenericErrorNo.FKP_TopUp2DateRange, valmessage, ErrorSeverity.Error))
                        End If
                    End If
                Else
                    If quoteInput.SinglePremiumRegularIncome > 0 Then
                        valres.IsValid = False
                        valmessage = GetText(7304)
                        valres.Messages.Add(New ValidationMessage("RegIncome2Date", GenericErrorNo.FKP_TopUp2DateRange, valmessage, ErrorSeverity.Error))
                    End If
                End If
            Else
                If quoteInput.RegIncomeEndYear > 0 Then
                    valres.IsValid = False
                    valmessage = GetText(7303)
                    valres.Messages.Add(New ValidationMessage("RegIncome2Date", GenericErrorNo.FKP_TopUp2DateRange, valmessage, ErrorSeverity.Error))
                End If
            End If

            Return valres

        End Function

        ''' <summary>
        ''' Sets the minimum income from SinglePremiumRegularIncomeFrequency: code 2 needs 500, code
        ''' 3 needs 1,000, and any other code keeps the default of 250. Example: an income of 600
        ''' passes under code 2 and fails under code 3.
        ''' </summary>
        Public Shared Function IsValid_RegIncomeValue(quoteInput As FKP_Input) As ValidationResult

            Dim valres As New ValidationResult
            Dim valmessage As String
            Dim minRegIncome As Integer
            minRegIncome = FKP_MIN_REG_INCOME
            valres.IsValid = True

            Select Case quoteInput.SinglePremiumRegularIncomeFrequency
                Case 2
                    minRegIncome = 500
                Case 3
                    minRegIncome = 1000
            End Select

            ' The message quotes the minimum that applies, formatted as euros, so it changes with
            ' the frequency code.
            If quoteInput.SinglePremiumRegularIncome < minRegIncome Then
                valres.IsValid = False
                valmessage = "Der Mindestbeitrag beträgt: " + minRegIncome.ToEuroStringFormat
                valres.Messages.Add(New ValidationMessage("SinglePremiumRegularIncome", GenericErrorNo.FKP_SinglePremiumRegularIncome, valmessage, ErrorSeverity.Error))
            End If

            Return valres

        End Function

        ''' <summary>
        ''' Reports whether a top-up can still be offered. 997,500 is the 1,000,000 total limit less
        ''' the 2,500 minimum top-up, so above it even the smallest top-up would push the premium
        ''' plus top-ups over the limit that the top-up amount checks enforce. Example: 997,500
        ''' returns True; 997,501 returns False.
        ''' </summary>
        Public Shared Function IsTopUpAvailable(quoteInput As FKP_Input) As Boolean
            Dim returnVal As Boolean
            returnVal = True
            If quoteInput.SinglePremium > 997500 Then
                returnVal = False
            End If
            Return returnVal
        End Function

        ''' <summary>
        ''' Builds the selectable values for the retirement field: retirement ages when DurationCode
        ''' is 0, terms in years otherwise. Missing dates, or an age at commencement outside 0 to
        ''' 80, leave both bounds at 0 and return an empty list; so does a minimum above the
        ''' maximum. Otherwise, the list holds every whole number from the minimum to the maximum,
        ''' both included.
        ''' </summary>
        Public Shared Function GetRetireDurationCodeRange(quoteInput As FKP_Input) As List(Of Integer)

            'range
            Dim currentList As New List(Of Integer)
            Dim minDurationCode As Integer = 0
            Dim maxDurationCode As Integer = 0
            Dim ageAtCommencement As Integer
            Dim minAgeOk As Boolean
            Dim pushOut As Integer
            Dim minRetirementDate As Date
            Dim ok As Integer
            Dim retirementDate As Date

            minAgeOk = True
            ageAtCommencement = quoteInput.AgeAtCommencement

            If quoteInput.LifeAssured.DateOfBirth.HasValue AndAlso
               quoteInput.PolicyStartDate.HasValue Then

                'FKP: minAge = 0 (any allowed), maxAge = 80
                If ageAtCommencement < FKP_MIN_AGE OrElse
                   ageAtCommencement > 80 Then
                    minAgeOk = False
                End If
            Else
                minAgeOk = False
            End If

            If minAgeOk Then
                ' By-age mode: the minimum is the age plus the 5-year minimum term, moved up by
                ' one when the date for that age would fall less than five years after the policy
                ' start.
                If quoteInput.DurationCode = 0 Then 'per age
                    'minDurationCode = earliest possible retirement date (age)
                    minDurationCode = ageAtCommencement + FKP_MIN_TERM
                    minRetirementDate = quoteInput.PolicyStartDate.Value.AddYears(FKP_MIN_TERM)

                    pushOut = 0
                    ' Example: age 30 gives 35. GetRetirementDateForAge returns a date on the
                    ' policy start's day of the month, on or after the 35th birthday; if that date
                    ' is earlier than the start plus five years, the minimum becomes 36.
                    retirementDate = GetRetirementDateForAge(quoteInput.LifeAssured.DateOfBirth.Value, quoteInput.PolicyStartDate.Value, minDurationCode)
                    If retirementDate < minRetirementDate Then
                        pushOut = 1 ' push retirement date out 1 year
                    End If
                    minDurationCode = minDurationCode + pushOut

                    ' Raises low minimums for young starters. Example: age 2 gives 7 or 8, which
                    ' is raised to 20; with the maximum of 70, the list runs from 20 to 70.
                    If minDurationCode < FKP_MIN_RETIRE_AGE_SP Then
                        minDurationCode = FKP_MIN_RETIRE_AGE_SP
                    End If

                    'maxDurationCode = latest possible retirement date (age)
                    If ageAtCommencement < FKP_MIN_TERM Then
                        ' Starters under 5 may choose up to 70, others up to 85. Example: age 80
                        ' gives a minimum of 85 or 86; 86 is above 85, so the list comes back
                        ' empty.
                        maxDurationCode = FKP_MAX_RETIRE_AGE_UNDER5
                    Else
                        maxDurationCode = FKP_MAX_RETIRE_AGE
                    End If

                Else
                    ' Term mode: the shortest term reaches age 20 but is never less than 5 years,
                    ' and the longest ends at age 70 for starters under 5, or 85 otherwise.
                    ' Example: age 30 gives 5 to 55, age 2 gives 18 to 68, and age 80 gives 5 to
                    ' 5.
                    minDurationCode = FKP_MIN_RETIRE_AGE_SP - ageAtCommencement
                    If minDurationCode < FKP_MIN_TERM Then
                        minDurationCode = FKP_MIN_TERM
                    End If

                    If ageAtCommencement < FKP_MIN_TERM Then
                        maxDurationCode = FKP_MAX_RETIRE_AGE_UNDER5 - ageAtCommencement
                    Else
                        maxDurationCode = FKP_MAX_RETIRE_AGE - ageAtCommencement
                    End If

                End If
            End If

            ' Resetting both bounds to 0 also makes the next test skip the loop.
            If minDurationCode > maxDurationCode Then
                minDurationCode = 0
                maxDurationCode = 0
            End If

            ' Every successful path gives a minimum of at least 5, so 0 here means there is no
            ' range.
            If minDurationCode > 0 Then
                For ok = minDurationCode To maxDurationCode
                    currentList.Add(ok)
                Next
            End If

            Return currentList

        End Function

        ''' <summary>
        ''' Lists guarantee periods from 0 up to 85 minus the retirement age, capped at 23 years,
        ''' for a RetirementAge from 1 to 85; any other value returns an empty list. Example:
        ''' retirement at 67 gives 0 to 18, retirement at 60 gives 25 capped to 23 and so 0 to 23,
        ''' and retirement at 85 gives only 0.
        ''' </summary>
        Public Shared Function GetGuaranteePeriodRange(quoteInput As FKP_Input) As List(Of Integer)

            'range
            Dim currentList As New List(Of Integer)
            Dim minGuaranteePeriod = 0
            Dim maxGuaranteePeriod = 0
            Dim ok As Integer

            If quoteInput.RetirementAge > 0 AndAlso 'this is to take care of validation...
               quoteInput.RetirementAge <= FKP_MAX_RETIRE_AGE Then
                'maxGuaranteePeriod - oldest possible annuitant age - selected retirement age (oldest possible annuitant age: 85)
                maxGuaranteePeriod = FKP_MAX_AGE_GTD_PERIOD - quoteInput.RetirementAge
                If maxGuaranteePeriod > FKP_MAX_TERM_GTD_PERIOD Then
                    maxGuaranteePeriod = FKP_MAX_TERM_GTD_PERIOD
                End If

                If minGuaranteePeriod > maxGuaranteePeriod Then
                    maxGuaranteePeriod = 0
                End If

                ' push into list
                For ok = minGuaranteePeriod To maxGuaranteePeriod
                    currentList.Add(ok)
                Next

            End If

            Return currentList

        End Function

        ''' <summary>
        ''' Finds the first date on or after the birthday for retirementAge that falls on the policy
        ''' start's day of the month. It starts in January of that birthday's year on that day,
        ''' moves forward to the birthday's month, and moves one more month if the result is still
        ''' before the birthday. Example: a birthday on the 20th with a policy start on the 1st
        ''' gives the 1st of the following month; a birthday on the 1st gives the birthday itself.
        ''' </summary>
        Public Shared Function GetRetirementDateForAge(dateOfBirth As DateTime, policyStartDate As DateTime, retirementAge As Integer) As Date

            Dim retirementDate As Date
            Dim policyCommencementDate As Date

            ' AddYears keeps the month and day, except that a 29 February birthday becomes 28
            ' February in a year that is not a leap year.
            retirementDate = dateOfBirth.AddYears(retirementAge)
            ' January has 31 days, so any start day is valid here.
            policyCommencementDate = New Date(retirementDate.Year, 1, policyStartDate.Day)
            ' AddMonths keeps the day when the target month has it and otherwise uses that month's
            ' last day. For example, a start day of 31 lands on the 30th, or on the 28th or 29th,
            ' in shorter months.
            policyCommencementDate = policyCommencementDate.AddMonths(retirementDate.Month - 1)
            If policyCommencementDate < retirementDate Then
                policyCommencementDate = policyCommencementDate.AddMonths(1)
            End If

            Return policyCommencementDate

        End Function

        ''' <summary>
        ''' Runs the regular-income checks only when an income amount is set. The end-date check
        ''' runs only if the start-date check passed, while the amount check always runs and is
        ''' merged, so date and amount problems are reported together.
        ''' </summary>
        Private Shared Function IsValid_RegularIncome(quoteInput As FKP_Input) As ValidationResult
            Dim valres As New ValidationResult
            valres.IsValid = True

            If quoteInput.SinglePremiumRegularIncome > 0 Then
                valres = IsValid_RegIncome1Date(quoteInput)
                If valres.IsValid Then
                    valres.Merge(IsValid_RegIncome2Date(quoteInput))
                End If
                valres.Merge(IsValid_RegIncomeValue(quoteInput))
            End If
            Return valres
        End Function

        ''' <summary>
        ''' Checks partial surrender 1 only when an amount is set. The amount limits are tested only
        ''' after the timing passed, because the ceiling depends on the surrender's month count.
        ''' </summary>
        Private Shared Function IsValid_PartSurrender1(quoteInput As FKP_Input) As ValidationResult
            Dim valres As New ValidationResult
            valres.IsValid = True

            If quoteInput.SinglePremiumPartSurrender1 > 0 Then
                valres = IsValid_PartSurr1Date(quoteInput)
                If valres.IsValid Then
                    valres.Merge(IsValid_PartSurr1Value(quoteInput))
                End If
            End If
            Return valres
        End Function

        ''' <summary>
        ''' Same pattern for surrender 2; its value check also reads surrender 1's amount.
        ''' </summary>
        Private Shared Function IsValid_PartSurrender2(quoteInput As FKP_Input) As ValidationResult
            Dim valres As New ValidationResult
            valres.IsValid = True

            If quoteInput.SinglePremiumPartSurrender2 > 0 Then
                valres = IsValid_PartSurr2Date(quoteInput)
                If valres.IsValid Then
                    valres.Merge(IsValid_PartSurr2Value(quoteInput))
                End If
            End If
            Return valres
        End Function

        ''' <summary>
        ''' Checks top-up 1 only when an amount is set; the amount rules run only after the timing
        ''' passed.
        ''' </summary>
        Private Shared Function IsValid_Topup1(quoteInput As FKP_Input) As ValidationResult
            Dim valres As New ValidationResult
            valres.IsValid = True

            If quoteInput.SinglePremiumTopUp1 > 0 Then
                valres = IsValid_Topup1Date(quoteInput)
                If valres.IsValid Then
                    valres.Merge(IsValid_Topup1Value(quoteInput))
                End If
            End If
            Return valres
        End Function

        ''' <summary>
        ''' Same pattern for top-up 2, whose timing check also compares its month count with top-up
        ''' 1's.
        ''' </summary>
        Private Shared Function IsValid_Topup2(quoteInput As FKP_Input) As ValidationResult
            Dim valres As New ValidationResult
            valres.IsValid = True

            If quoteInput.SinglePremiumTopUp2 > 0 Then
                valres = IsValid_Topup2Date(quoteInput)
                If valres.IsValid Then
                    valres.Merge(IsValid_Topup2Value(quoteInput))
                End If
            End If
            Return valres
        End Function

    End Class


End Namespace
