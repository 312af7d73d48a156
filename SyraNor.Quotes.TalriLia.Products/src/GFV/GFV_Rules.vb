' Validates quote data for two product variants and turns each failed rule into a
' ValidationMessage with a numeric code and a text fetched by number through JaltaZo.GetText.
' IsValidQuoteInput runs the age, start-date, occupation, retirement-age and amount checks and
' merges their results into one ValidationResult. IsValidQuoteOutput repeats the age and
' start-date checks and then tests the amount, comparing the calculated benefit when the
' calculation basis is 2. The shared constants set the age, term and benefit limits, and
' GetMaxAnnualBenefit picks the adult or child benefit cap by age at commencement.
Option Explicit On
Option Strict On

Imports System.Configuration
Imports Microsoft.VisualBasic

Imports SyraNor.Quotes.QuariNia.Products.GFV
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.TalriLia.Utility


Namespace GFV
    ''' <summary>
    ''' Holds only Shared members, so every rule is called on the class and works from the GFV_Input
    ''' and GFV_Output it is given.
    ''' </summary>
    Public Class GFV_Rules

#Region "CONSTANTS"


        ''' <summary>
        ''' When the applicationMode app setting equals this value, IsPolicyStartDateInRange accepts
        ''' start dates up to 12 months ahead instead of 3.
        ''' </summary>
        Private Const MODE_INTERNAL As String = "IRE01"


        ''' <summary>
        ''' Ages at commencement below this use the child rules: the smaller benefit cap, the
        ''' minimum child age and the child-specific message texts.
        ''' </summary>
        Public Const GFV_MIN_AGE As Integer = 18
        ''' <summary>
        ''' A life assured under 18 must be at least this old at commencement, or the DOB and
        ''' start-date checks fail.
        ''' </summary>
        Public Const GFV_CHILD_MIN_AGE As Integer = 5
        ''' <summary>
        ''' Upper limit for RetirementAge, checked only after the minimum-gap rule passes.
        ''' </summary>
        Public Const GFV_MAX_AGE As Integer = 67
        ''' <summary>
        ''' Adult annual benefit cap; the premium branch divides it by 12, giving 10000.
        ''' </summary>
        Public Const GFV_MAX_ANN_BENEFIT As Integer = 120000
        ''' <summary>
        ''' Child annual benefit cap; as a premium limit it becomes 18000 / 12 = 1500.
        ''' </summary>
        Public Const GFV_MAX_ANN_BENEFIT_CHILD As Integer = 18000
        ''' <summary>
        ''' Floor for an entered annual benefit and for a calculated MonthlyBenefit * 12.
        ''' </summary>
        Public Const GFV_MIN_ANN_BENEFIT As Integer = 6000
        ''' <summary>
        ''' Adult entry ages above this fail the DOB check with code 2010.
        ''' </summary>
        Public Const GFV_MAX_ENTRY_AGE As Integer = 61
        Public Const GFV_CHILD As Integer = 18
        Public Const GFV_MIN_TERM As Integer = 5
        ''' <summary>
        ''' RetirementAge minus AgeAtCommencement above this fails with code 2015.
        ''' </summary>
        Public Const GFV_MAX_TERM As Integer = 52
        ''' <summary>
        ''' Entry ages from 62 up to 109 get the age-limit text; 110 and above get the generic text
        ''' 518 instead.
        ''' </summary>
        Public Const GFV_MAX_ENTRY_AGE_MSG_LIMIT As Integer = 110

#End Region
        ''' <summary>
        ''' Returns the display name with line breaks before, inside and after it. Any productId
        ''' other than the two handled gives an empty string.
        ''' </summary>
        Public Shared Function GetProductDisplayName(ByVal productId As SyraNor.Quotes.QuariNia.Enums.Calculator_Types) As String
            Dim ProductName As String
            ProductName = String.Empty

            Select Case productId
                Case Calculator_Types.GFV
                    ' The long word is split with a hyphen across two lines so it fits a narrow
                    ' label.
                    ProductName = Environment.NewLine & "Grundfähigkeits-" & Environment.NewLine & "versicherung" & Environment.NewLine & Environment.NewLine
                Case Calculator_Types.GFV_PLUS
                    ProductName = Environment.NewLine & "Premium" & Environment.NewLine & "Grundfähigkeitsschutz" & Environment.NewLine & Environment.NewLine
            End Select
            Return ProductName
        End Function

        ''' <summary>
        ''' Function to call all Input black box checks
        ''' </summary>
        ''' <date>2007/04/17</date>
        Public Shared Function IsValidQuoteInput(ByVal quoteInput As GFV_Input) As ValidationResult

            ' QuoteInputResult collects the messages from all checks, and QuoteResult holds each
            ' single check's result in turn.
            Dim QuoteInputResult As ValidationResult
            Dim QuoteResult As ValidationResult


            QuoteInputResult = New ValidationResult
            ' Starts valid, and any failing check below sets it to False. The checks still run
            ' after a failure, so the caller gets every problem at once.
            QuoteInputResult.IsValid = True

            QuoteResult = New ValidationResult
            ' Each check adds at most one message, so copying Messages(0) keeps all of a failing
            ' check's output.
            QuoteResult = IsValid_DOB_Age(quoteInput)
            If Not QuoteResult.IsValid Then
                QuoteInputResult.IsValid = False
                QuoteInputResult.Messages.Add(QuoteResult.Messages(0))
            End If

            'Policy Inception
            QuoteResult = IsValid_PolicyStartDate(quoteInput)
            If Not QuoteResult.IsValid Then
                QuoteInputResult.IsValid = False
                QuoteInputResult.Messages.Add(QuoteResult.Messages(0))
            End If


            'check occupation
            QuoteResult = IsValid_Occupation(quoteInput)
            If Not QuoteResult.IsValid Then
                QuoteInputResult.IsValid = False
                QuoteInputResult.Messages.Add(QuoteResult.Messages(0))
            End If


            ' Enforces the minimum gap, the 67 cap and the term limit between entry and retirement
            ' age.
            QuoteResult = IsValid_RetirementAge(quoteInput)
            If Not QuoteResult.IsValid Then
                QuoteInputResult.IsValid = False
                QuoteInputResult.Messages.Add(QuoteResult.Messages(0))
            End If

            ' With VerifyCalc False, the calculated-benefit branch cannot run, so the empty
            ' GFV_Output passed here is never read and only the entered amount is checked.
            QuoteResult = IsValid_Premium_Or_Target(quoteInput, False, New GFV_Output)
            If Not QuoteResult.IsValid Then
                QuoteInputResult.IsValid = False
                QuoteInputResult.Messages.Add(QuoteResult.Messages(0))
            End If

            Return QuoteInputResult

        End Function
        ''' <summary>
        ''' Function to call all Output black box checks
        ''' </summary>
        ''' <date>2007/04/17</date>
        Public Shared Function IsValidQuoteOutput(ByVal quoteInput As GFV_Input, ByVal QuoteOut As GFV_Output) As ValidationResult

            ' Built the same way as the input result. Occupation and retirement age are not
            ' rechecked here.
            Dim QuoteOutputResult As ValidationResult
            Dim QuoteResult As ValidationResult

            Dim strErrMessage As String

            QuoteOutputResult = New ValidationResult
            QuoteOutputResult.IsValid = True

            QuoteResult = New ValidationResult
            strErrMessage = String.Empty

            'check max age
            QuoteResult = IsValid_DOB_Age(quoteInput)
            If Not QuoteResult.IsValid Then
                QuoteOutputResult.IsValid = False
                QuoteOutputResult.Messages.Add(QuoteResult.Messages(0))
            End If

            'Policy Inception
            QuoteResult = IsValid_PolicyStartDate(quoteInput)
            If Not QuoteResult.IsValid Then
                QuoteOutputResult.IsValid = False
                QuoteOutputResult.Messages.Add(QuoteResult.Messages(0))
            End If

            ' A zero or negative amount skips the amount rules and instead adds code 2001 with
            ' text 502 plus " Betrag".
            If quoteInput.CalculationBasisAmount > 0 Then
                'check minimum benefit
                QuoteResult = IsValid_Premium_Or_Target(quoteInput, True, QuoteOut)
                If Not QuoteResult.IsValid Then
                    QuoteOutputResult.IsValid = False
                    QuoteOutputResult.Messages.Add(QuoteResult.Messages(0))
                End If
            Else
                strErrMessage = JaltaZo.GetText(502) & " Betrag"
                QuoteOutputResult.Messages.Add(New ValidationMessage("QuoteOutput", 2001, strErrMessage, ErrorSeverity.Error))
                QuoteOutputResult.IsValid = False
            End If

            Return QuoteOutputResult
        End Function

#Region "Premium or Target Checks"

        ''' <summary>
        ''' Selects a branch from CalculationBasis + 1051: basis 0 gives 1051 and treats the amount
        ''' as a premium, basis 1 gives 1052 and treats it as an annual benefit, and any other basis
        ''' falls to Case Else.
        ''' </summary>
        Public Shared Function IsValid_Premium_Or_Target(ByVal quoteInput As GFV_Input, ByVal VerifyCalc As Boolean, ByVal QuoteOut As GFV_Output) As ValidationResult

            Dim vResult As New ValidationResult

            vResult.IsValid = True
            Dim errmsg As String = String.Empty

            ' Worked case for basis 0, adult: an amount of 10001 exceeds 120000 / 12 = 10000 and
            ' yields code 2003. For a child the limit is 1500, and exceeding it yields code 2002
            ' with text 535.
            Select Case quoteInput.CalculationBasis + 1051
                Case 1051
                    'PREM_AMT 
                    If Convert.ToDouble(quoteInput.CalculationBasisAmount) > GetMaxAnnualBenefit(quoteInput) / 12 Then
                        ' The age test only chooses which message and code to report; the limit
                        ' itself already came from GetMaxAnnualBenefit.
                        If quoteInput.AgeAtCommencement < GFV_MIN_AGE Then
                            errmsg = JaltaZo.GetText(535)
                            vResult.IsValid = False
                            vResult.Messages.Add(New ValidationMessage("CalculationBasisAmount", 2002, errmsg, ErrorSeverity.Error))
                        Else
                            errmsg = JaltaZo.GetText(529)
                            vResult.IsValid = False
                            vResult.Messages.Add(New ValidationMessage("CalculationBasisAmount", 2003, errmsg, ErrorSeverity.Error))
                        End If
                    Else
                        ' The premium floor of 500 is a literal here rather than a class constant.
                        ' An amount below it gives code 2004.
                        If Convert.ToDouble(quoteInput.CalculationBasisAmount) < CDbl(500) Then
                            errmsg = JaltaZo.GetText(15623)
                            vResult.IsValid = False
                            vResult.Messages.Add(New ValidationMessage("CalculationBasisAmount", 2004, errmsg, ErrorSeverity.Error))
                        End If
                    End If
                Case 1052
                    'BENEFIT_AMT
                    If quoteInput.CalculationBasisAmount > GetMaxAnnualBenefit(quoteInput) Then
                        ' Basis 1 compares the amount directly with the annual cap. An adult
                        ' amount of 120001 fails with code 2003, while 5999 falls below the 6000
                        ' floor and fails with code 2004.
                        If quoteInput.AgeAtCommencement < GFV_MIN_AGE Then
                            errmsg = JaltaZo.GetText(535)
                            vResult.IsValid = False
                            vResult.Messages.Add(New ValidationMessage("CalculationBasisAmount", 2002, errmsg, ErrorSeverity.Error))
                        Else
                            errmsg = JaltaZo.GetText(529)
                            vResult.IsValid = False
                            vResult.Messages.Add(New ValidationMessage("CalculationBasisAmount", 2003, errmsg, ErrorSeverity.Error))
                        End If
                    Else
                        If quoteInput.CalculationBasisAmount < GFV_MIN_ANN_BENEFIT Then
                            errmsg = JaltaZo.GetText(15623)
                            vResult.IsValid = False
                            vResult.Messages.Add(New ValidationMessage("CalculationBasisAmount", 2004, errmsg, ErrorSeverity.Error))
                        End If
                    End If

                Case Else
                    ' Only the output check, through VerifyCalc, with basis 2 looks at the
                    ' calculated benefit. Any other basis outside 0 and 1 passes unchecked.
                    If VerifyCalc = True AndAlso quoteInput.CalculationBasis = 2 Then
                        ' The monthly benefit is annualised first. For example, 450 * 12 = 5400 is
                        ' below 6000 and gives code 2005, while an adult's 10500 * 12 = 126000
                        ' exceeds 120000 and gives code 2003.
                        If QuoteOut.MonthlyBenefit * 12 < GFV_MIN_ANN_BENEFIT Then
                            errmsg = JaltaZo.GetText(528)
                            vResult.IsValid = False
                            vResult.Messages.Add(New ValidationMessage("CalculationBasisAmount", 2005, errmsg, ErrorSeverity.Error))
                        ElseIf QuoteOut.MonthlyBenefit * 12 > GetMaxAnnualBenefit(quoteInput) Then
                            If quoteInput.AgeAtCommencement < GFV_MIN_AGE Then
                                errmsg = JaltaZo.GetText(535) & " Betrag"
                                vResult.IsValid = False
                                vResult.Messages.Add(New ValidationMessage("CalculationBasisAmount", 2002, errmsg, ErrorSeverity.Error))
                            Else
                                errmsg = JaltaZo.GetText(529) & " Betrag"
                                vResult.IsValid = False
                                vResult.Messages.Add(New ValidationMessage("CalculationBasisAmount", 2003, errmsg, ErrorSeverity.Error))
                            End If
                        End If
                    End If
            End Select

            Return vResult

        End Function

#End Region

#Region "Field Rules to GFV QuoteInput"

        Public Shared Function IsValid_DOB_Age(ByVal quoteInput As GFV_Input) As ValidationResult
            Dim vResult As New ValidationResult
            vResult.IsValid = True

            Dim errmsg As String = String.Empty

            'DOB
            If Not quoteInput.LifeAssured.DateOfBirth.HasValue Or Not quoteInput.PolicyStartDate.HasValue Then
                ' A missing DOB or start date gives text 518 and code 2006, and none of the age
                ' rules below run.
                errmsg = JaltaZo.GetText(518)
                vResult.IsValid = False
                vResult.Messages.Add(New ValidationMessage("DateOfBirth", 2006, errmsg, ErrorSeverity.Error))
            Else
                ' Both values are known to be present here because of the check above.
                Dim varDOB As Date = Convert.ToDateTime(quoteInput.LifeAssured.DateOfBirth)
                Dim tsDate As TimeSpan
                'Age differences
                tsDate = varDOB.Subtract(Date.Today)
                ' DOB minus today has positive Days only when the birth date lies after today.
                ' That case reports code 2007 only while the start date is not before the DOB;
                ' otherwise the next branch reports code 2008.
                If tsDate.Days > 0 AndAlso (quoteInput.LifeAssured.DateOfBirth <= quoteInput.PolicyStartDate) Then
                    'birthdate in future
                    errmsg = JaltaZo.GetText(14037)
                    vResult.IsValid = False
                    vResult.Messages.Add(New ValidationMessage("DateOfBirth", 2007, errmsg, ErrorSeverity.Error))
                ElseIf quoteInput.PolicyStartDate < quoteInput.LifeAssured.DateOfBirth Then
                    'childs coverage cannot start before birth
                    errmsg = JaltaZo.GetText(14038)
                    vResult.IsValid = False
                    vResult.Messages.Add(New ValidationMessage("DateOfBirth", 2008, errmsg, ErrorSeverity.Error))
                ElseIf quoteInput.AgeAtCommencement >= GFV_MIN_AGE Then
                    'Validate Max entry age
                    If quoteInput.AgeAtCommencement > GFV_MAX_ENTRY_AGE Then
                        ' For example, an entry age of 65 gives text 524 with "61" inserted, while
                        ' an entry age of 120 gives the generic text 518. Both use code 2010.
                        If quoteInput.AgeAtCommencement < GFV_MAX_ENTRY_AGE_MSG_LIMIT Then
                            errmsg = JaltaZo.GetText(524, CStr(GFV_MAX_ENTRY_AGE))
                        Else
                            errmsg = JaltaZo.GetText(518)
                        End If
                        vResult.IsValid = False
                        vResult.Messages.Add(New ValidationMessage("DateOfBirth", 2010, errmsg, ErrorSeverity.Error))
                    End If
                Else
                    'Validate that the de facto child is alrea least 5 years olf at the commencement date
                    If quoteInput.AgeAtCommencement < GFV_CHILD_MIN_AGE Then
                        ' Children aged 5 to 17 pass. Under 5 gives text 6658 and code 2009.
                        errmsg = JaltaZo.GetText(6658)
                        vResult.IsValid = False
                        vResult.Messages.Add(New ValidationMessage("DateOfBirth", 2009, errmsg, ErrorSeverity.Error))
                    End If
                End If
            End If

            Return vResult
        End Function

        Public Shared Function IsValid_PolicyStartDate(ByVal quoteInput As GFV_Input) As ValidationResult
            Dim vResult As New ValidationResult
            vResult.IsValid = True

            Dim errmsg As String = String.Empty

            'Policy Inception
            If Not quoteInput.PolicyStartDate.HasValue Then
                ' The start-date checks are exclusive, so only the first failing rule is reported.
                errmsg = JaltaZo.GetText(518)
                vResult.IsValid = False
                vResult.Messages.Add(New ValidationMessage("PolicyStartDate", 2011, errmsg, ErrorSeverity.Error))
            ElseIf Not IsPolicyStartDateInRange(quoteInput) Then
                ' The start date is outside the window from IsPolicyStartDateInRange, which is
                ' only reached once the start date has a value.
                vResult.IsValid = False
                errmsg = JaltaZo.GetText(503)
                vResult.Messages.Add(New ValidationMessage("PolicyStartDate", 2012, errmsg, ErrorSeverity.Error))
            ElseIf Not vResult.IsValid Then
                errmsg = JaltaZo.GetText(503)
                vResult.Messages.Add(New ValidationMessage("PolicyStartDate", 2012, errmsg, ErrorSeverity.Error))
            ElseIf Convert.ToDateTime(quoteInput.PolicyStartDate) < Convert.ToDateTime(quoteInput.LifeAssured.DateOfBirth) Then
                'childs coverage cannot start before birth
                errmsg = JaltaZo.GetText(14038)
                ' A missing DOB converts to DateTime.MinValue, so this branch does not fire in
                ' that case, and the DOB check reports the gap instead.
                vResult.IsValid = False
                vResult.Messages.Add(New ValidationMessage("PolicyStartDate", 2007, errmsg, ErrorSeverity.Error))
            Else
                ' This repeats the under-5 rule from IsValid_DOB_Age with text 14038 and code
                ' 2018, so one input can raise both messages in IsValidQuoteInput.
                If quoteInput.AgeAtCommencement < GFV_MIN_AGE Then
                    If quoteInput.AgeAtCommencement < GFV_CHILD_MIN_AGE Then
                        errmsg = JaltaZo.GetText(14038)
                        vResult.IsValid = False
                        vResult.Messages.Add(New ValidationMessage("DateOfBirth", 2018, errmsg, ErrorSeverity.Error))
                    End If
                End If
            End If

            Return vResult
        End Function

        ''' <summary>
        ''' Accepts start dates from three months before today up to three or twelve months after
        ''' today, both ends inclusive. The method expects PolicyStartDate to have a value.
        ''' </summary>
        Public Shared Function IsPolicyStartDateInRange(ByVal quoteInput As GFV_Input) As Boolean
            Dim rVal As Boolean = True

            ' A missing setting yields Nothing, which does not equal MODE_INTERNAL, so the
            ' three-month forward window applies.
            Dim appMode As String = ConfigurationManager.AppSettings("applicationMode")
            Dim MostFuturedate As Date
            If appMode = MODE_INTERNAL Then
                MostFuturedate = Date.Today.AddMonths(12)
            Else
                MostFuturedate = Date.Today.AddMonths(3)
            End If

            ' The earliest allowed date is the same in both modes.
            Dim MostPastdate As Date = Today.AddMonths(-3)

            With quoteInput
                If CDate(.PolicyStartDate) > MostFuturedate Or CDate(.PolicyStartDate) < MostPastdate Then
                    rVal = False
                End If
            End With

            Return rVal
        End Function


        ''' <summary>
        ''' Here for all UI controls only
        ''' Retirement Age must be greater than or equal to age at commencement 
        ''' </summary>
        ''' <param name="quoteInput"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_RetirementAge(ByVal quoteInput As GFV_Input) As ValidationResult
            Dim vResult As New ValidationResult
            vResult.IsValid = True

            Dim errmsg As String = String.Empty


            ' Requires at least six years between entry age and retirement age. With entry at 30,
            ' a retirement age of 35 gives code 2013 and 36 passes. Only the first failing rule is
            ' reported.
            If quoteInput.RetirementAge < quoteInput.AgeAtCommencement + 6 Then
                errmsg = JaltaZo.GetText(523)
                vResult.IsValid = False
                vResult.Messages.Add(New ValidationMessage("RetirementAge", 2013, errmsg, ErrorSeverity.Error))
            ElseIf quoteInput.RetirementAge > GFV_MAX_AGE Then
                'INVALID RTIREMENT AGE: RETIRE > 67
                errmsg = "Hinweis: Endalter kann nicht größer sein als 67"
                vResult.IsValid = False
                vResult.Messages.Add(New ValidationMessage("RetirementAge", 2014, errmsg, ErrorSeverity.Error))
            ElseIf quoteInput.RetirementAge - quoteInput.AgeAtCommencement > GFV_MAX_TERM Then
                errmsg = "Die Vertragslaufzeit kann nicht länger sein als 49 Jahre"
                vResult.IsValid = False
                vResult.Messages.Add(New ValidationMessage("RetirementAge", 2015, errmsg, ErrorSeverity.Error))
            End If

            Return vResult
        End Function

        Public Shared Function IsValid_Occupation(ByVal quoteInput As GFV_Input) As ValidationResult
            Dim vResult As New ValidationResult
            vResult.IsValid = True

            Dim errmsg As String = String.Empty


            ' A negative group gives code 2016, zero gives the declined text with code 2017, and
            ' any positive group passes.
            If quoteInput.LifeAssured.OccupationDetails.OccupationGroup < 0 Then
                'INVALID OCCUPATION: INELIGIBLE FOR PRODUCT
                errmsg = JaltaZo.GetText(15700)
                vResult.IsValid = False
                vResult.Messages.Add(New ValidationMessage("Occupation", 2016, errmsg, ErrorSeverity.Error))
            ElseIf quoteInput.LifeAssured.OccupationDetails.OccupationGroup = 0 Then
                vResult.IsValid = False
                vResult.Messages.Add(New ValidationMessage("Occupation", 2017, GFV_Messages.OccupationClassDeclined, ErrorSeverity.Error))
            End If

            Return vResult
        End Function

#End Region

#Region "General Quote Field Rules"

        ''' <summary>
        ''' Empty or Nothing text counts as valid, since Len returns 0 for both. Otherwise the
        ''' parsed number must pass WithinRange, and any text containing "." fails regardless of the
        ''' range result.
        ''' </summary>
        Public Shared Function IsValid_Loading(ByVal loadingText As String, ByVal lowerRange As Integer, ByVal upperRange As Integer) As Boolean
            Dim ReturnVal As Boolean = False
            If Len(loadingText) = 0 Then
                'empty in no way causes validation problems
                ReturnVal = True
            Else
                ReturnVal = ToInt32(loadingText).WithinRange(upperRange, lowerRange)

                If InStr(1, loadingText, ".") > 0 Then
                    ReturnVal = False
                End If
            End If

            Return ReturnVal
        End Function
        ''' <summary>
        ''' Accepts 1 to 400 inclusive.
        ''' </summary>
        Public Shared Function IsValid_PercentAdd(ByVal Loading As Integer) As Boolean

            If Loading > 400 Or Loading < 1 Then Return False


            Return True

        End Function
        ''' <summary>
        ''' Accepts 1 to 99 inclusive.
        ''' </summary>
        Public Shared Function IsValid_CILTCAddition(ByVal Loading As Integer) As Boolean
            If Loading > 99 Or Loading < 1 Then Return False


            Return True

        End Function
        ''' <summary>
        ''' Accepts 1 to 10 inclusive.
        ''' </summary>
        Public Shared Function IsValid_CILTCDuration(ByVal Loading As Integer) As Boolean
            If Loading > 10 Or Loading < 1 Then Return False


            Return True
        End Function
#End Region

        ''' <summary>
        ''' Gives 18000 for ages under 18 and 120000 otherwise. The benefit checks use it as an
        ''' annual limit and the premium check divides it by 12.
        ''' </summary>
        Public Shared Function GetMaxAnnualBenefit(ByVal quoteInput As GFV_Input) As Integer
            Dim MaxAnnBenefit As Integer = 0

            If quoteInput.AgeAtCommencement < GFV_MIN_AGE Then
                MaxAnnBenefit = GFV_MAX_ANN_BENEFIT_CHILD
            Else
                MaxAnnBenefit = GFV_MAX_ANN_BENEFIT
            End If

            Return MaxAnnBenefit

        End Function

    End Class

End Namespace
