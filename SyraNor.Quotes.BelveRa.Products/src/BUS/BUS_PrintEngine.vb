' Builds the Crystal Reports document for a BUS quote printout, choosing a short or long layout
' from the print options. GetReport picks the builder. Each builder creates two instances of the
' generated report class: one is filled and returned, and the other is used only to read parameter
' field names and is then disposed. Parameter values come from the quote input, the calculator and
' the broker, each passed through a formatting helper. Integer and enum codes become display text
' through small Select Case lookups that return an empty string for any code they do not list.
Imports SyraNor.Quotes.QuariNia.ExtensionMethods

Namespace BUS

    ''' <summary>
    ''' Stateless shared helpers. Every value is taken from the arguments of the current call, so
    ''' separate calls do not affect each other.
    ''' </summary>
    Public Class BUS_PrintEngine

        ''' <summary>
        ''' Gets the report.
        ''' </summary>
        ''' <param name="quote">The quote.</param>
        ''' <param name="broker">The broker.</param>
        ''' <param name="printOptions">The print options.</param>
        ''' <returns>REturns Report with datasource </returns>
        Friend Shared Function GetReport(ByVal quote As QuariNia.Products.BUS.BUS_Quote, _
                                         ByVal broker As QuariNia.Contacts.Broker,
                                         ByVal printOptions As QuariNia.Printing.PrintOptions, _
                                         ByVal BUS_Calculator As MivoTec.BUSCalcEngine.BUSCalculator) As CrystalDecisions.CrystalReports.Engine.ReportDocument

            ' Holds whichever document the chosen builder returns; the caller receives that
            ' instance as it is.
            Dim _report As CrystalDecisions.CrystalReports.Engine.ReportDocument

            ' Only ShortReport selects the short layout. Every other PrintoutType value, including
            ' any added later, falls through to the long report.
            If printOptions.PrintoutType = QuariNia.Printing.PrintoutType.ShortReport Then

                _report = GetShortReport(quote, broker, printOptions, BUS_Calculator)
            Else
                _report = GetLongReport(quote, broker, printOptions, BUS_Calculator)
            End If

            Return _report

        End Function

        ''' <summary>
        ''' Gets the short report.
        ''' </summary>
        ''' <param name="quote">The quote.</param>
        ''' <param name="broker">The broker.</param>
        ''' <param name="printOptions">The print options.</param>
        ''' <returns>REturns Report with datasource </returns>
        Private Shared Function GetShortReport(ByVal quote As QuariNia.Products.BUS.BUS_Quote, _
                                               ByVal broker As QuariNia.Contacts.Broker, _
                                               ByVal printOptions As QuariNia.Printing.PrintOptions, _
                                               ByVal BUS_Calculator As MivoTec.BUSCalcEngine.BUSCalculator) As CrystalDecisions.CrystalReports.Engine.ReportDocument

            ' This is the document that gets filled and returned. The oShortReport instance below
            ' only supplies parameter field names.
            Dim crReport As CrystalDecisions.CrystalReports.Engine.ReportDocument

            ' hold short report definition
            Dim oShortReport As New BelveRa.Products.BUS.Reports.BUS_Short

            ' provide empty text for part 3 definition of the short report
            Dim strPart3 As String = String.Empty

            ' A second instance of the same report class. Parameter values are set on this one, so
            ' it stays usable after oShortReport is disposed.
            crReport = New BelveRa.Products.BUS.Reports.BUS_Short

            ' Every parameter is addressed through the generated ParameterFieldName properties
            ' rather than literal strings. Renaming a parameter in the report design therefore
            ' shows up here at compile time.
            crReport.SetParameterValue(oShortReport.Parameter_ReportType.ParameterFieldName, Resources.ReportStrings.ShortReport)

            ' Pre-claim indexation and post-claim escalation share one lookup, so both only map
            ' codes 0 and 1. For any other code the text parameter is empty, while the numeric
            ' parameters set later still carry the raw value.
            crReport.SetParameterValue(oShortReport.Parameter_IndexationPreText.ParameterFieldName, GetClaimIndexationString(BUS_Calculator.PreClaimIndexation))
            crReport.SetParameterValue(oShortReport.Parameter_IndexationPostText.ParameterFieldName, GetClaimIndexationString(BUS_Calculator.PostClaimEscalation))
            ' All parameter values pass True as the second argument to the formatting helpers,
            ' while the formula-field texts in FillReportFields and GetLongReport pass False.
            crReport.SetParameterValue(oShortReport.Parameter_ReportLayout.ParameterFieldName, FormatReportValue(printOptions.ReportLayout.ToString(), True))
            ' The smoker text comes from a shared resource helper that is keyed on the
            ' calculator's non-smoker flag, not on quote input.
            crReport.SetParameterValue(oShortReport.Parameter_SmokerStatus.ParameterFieldName, FormatReportValue(BelveRa.Resources.ModResourceStrings.GetSmokerStatusString(BUS_Calculator.LifeAssured_IsNonSmoker), True))
            crReport.SetParameterValue(oShortReport.Parameter_Occupation.ParameterFieldName, FormatReportValue(quote.Input.LifeAssured.OccupationDetails.Occupation, True))

            ' Education is sent as resource text from GetEducationLevelString. An enum value that
            ' is not in its Select Case gives an empty string.
            crReport.SetParameterValue(oShortReport.Parameter_EducationLevel.ParameterFieldName, FormatReportValue(GetEducationLevelString(quote.Input.LifeAssured.OccupationDetails.Education), True))

            ' Sets the office-work parameter to the raw enum text. The next call sets the same
            ' parameter again.
            crReport.SetParameterValue(oShortReport.Parameter_OfficeWorkPerc.ParameterFieldName, FormatReportValue(quote.Input.LifeAssured.OccupationDetails.DeskWorkAllocation.ToString, True))

            ' Sets the same parameter as the line above, this time to the band text from
            ' GetDeskWorkAllocationString.
            crReport.SetParameterValue(oShortReport.Parameter_OfficeWorkPerc.ParameterFieldName, FormatReportValue(GetDeskWorkAllocationString(quote.Input.LifeAssured.OccupationDetails.DeskWorkAllocation), True))

            ' Money values are turned into strings by the ToEuroStringFormat extension imported at
            ' the top of the file before they are formatted.
            crReport.SetParameterValue(oShortReport.Parameter_Premium.ParameterFieldName, FormatReportValue(BUS_Calculator.Premium.ToEuroStringFormat(), True)) 'Update

            crReport.SetParameterValue(oShortReport.Parameter_CoverageEndDate.ParameterFieldName, FormatReportDateValue(quote.Input.CoverageEndDate, True))
            crReport.SetParameterValue(oShortReport.Parameter_ClaimEndDate.ParameterFieldName, FormatReportDateValue(quote.Input.ClaimEndDate, True))
            ' Reads .Value of the calculator's date of birth, so that value must be set before
            ' printing.
            crReport.SetParameterValue(oShortReport.Parameter_DOB.ParameterFieldName, FormatReportDateValue(BUS_Calculator.LifeAssured_DateOfBirth.Value, True))
            ' The client name is built from the policy owner and the insured name from the life
            ' assured. The two may be different people on the same quote.
            crReport.SetParameterValue(oShortReport.Parameter_ClientName.ParameterFieldName, FormatReportValue(GetClientFullName(quote.Input.PolicyOwner), True))
            ' The commencement date comes from the calculator's policy start date, while the
            ' coverage and claim end dates come from the quote input.
            crReport.SetParameterValue(oShortReport.Parameter_CommDate.ParameterFieldName, FormatReportDateValue(BUS_Calculator.PolicyStartDate, True))
            crReport.SetParameterValue(oShortReport.Parameter_InsuredName.ParameterFieldName, FormatReportValue(GetClientFullName(quote.Input.LifeAssured), True))
            ' These carry the numeric indexation codes as text, next to the descriptive texts set
            ' earlier.
            crReport.SetParameterValue(oShortReport.Parameter_IndexationPre.ParameterFieldName, FormatReportValue(BUS_Calculator.PreClaimIndexation.ToString(), True))
            crReport.SetParameterValue(oShortReport.Parameter_IndexationPost.ParameterFieldName, FormatReportValue(BUS_Calculator.PostClaimEscalation.ToString(), True))
            ' Frequency codes 0 to 3 map to resource texts. Any other code prints as an empty
            ' string.
            crReport.SetParameterValue(oShortReport.Parameter_PaymentFreq.ParameterFieldName, FormatReportValue(GetLowercaseFrequencyText(BUS_Calculator.PremiumFrequency), True))
            crReport.SetParameterValue(oShortReport.Parameter_DeferredPeriod.ParameterFieldName, FormatReportValue(GetDeferredPeriodString(BUS_Calculator.DeferredPeriod), True))
            crReport.SetParameterValue(oShortReport.Parameter_MonthlyIncome.ParameterFieldName, FormatReportValue(BUS_Calculator.MonthlyBenefit.ToEuroStringFormat(), True)) 'Update
            ' Convert.ToString turns the calculation offer into its string form before it is
            ' formatted.
            crReport.SetParameterValue(oShortReport.Parameter_ReportOption.ParameterFieldName, FormatReportValue(Convert.ToString(quote.Input.CalculationOffer), True))


            ' Disposes only the name-lookup instance. Ownership of crReport passes to the caller.
            oShortReport.Dispose()

            Return crReport

        End Function

        ''' <summary>
        ''' Gets the long report.
        ''' </summary>
        ''' <param name="quote">The quote.</param>
        ''' <param name="broker">The broker.</param>
        ''' <param name="printOptions">The print options.</param>
        ''' <returns>REturns Report with datasource </returns>
        Private Shared Function GetLongReport(ByVal quote As QuariNia.Products.BUS.BUS_Quote, _
                                                ByVal broker As QuariNia.Contacts.Broker, ByVal printOptions As QuariNia.Printing.PrintOptions, _
                                                ByVal BUS_Calculator As MivoTec.BUSCalcEngine.BUSCalculator) As CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim iRepTotalCount As Integer = 1
            Dim sSubRep As String = String.Empty
            Dim iSubRepCount As Integer = 1
            Dim _report As CrystalDecisions.CrystalReports.Engine.ReportDocument
            ' As in the short report, this instance only supplies parameter field names and is
            ' disposed before returning.
            Dim _longReport As New BelveRa.Products.BUS.Reports.BUS_Long
            Dim PremiumHolidayTable As System.Data.DataTable
            Dim strPremiumHolidayValues As String = String.Empty
            ' The calculator builds the premium holiday table, which becomes the row source of a
            ' subreport below.
            PremiumHolidayTable = BUS_Calculator.GetPremiumHolidayTable
            Dim crSubReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument
            ' The document that is filled and returned.
            _report = New BelveRa.Products.BUS.Reports.BUS_Long
            _report.SetParameterValue(_longReport.Parameter_ReportType.ParameterFieldName, Resources.ReportStrings.LongReport)
            ' Opens the subreport named by a resource string. Its formula fields are filled by
            ' FillReportFields, whose texts are separate from the main report's parameters.
            crSubReportDocument = _report.OpenSubreport(Resources.SubReportNames.IPID_BU)
            ' This subreport is looked up by a literal name. Renaming it in the report design
            ' makes this lookup fail at run time.
            _report.Subreports("PremiumHolidayRep").SetDataSource(PremiumHolidayTable)
            ' Must run after OpenSubreport, since it writes into that subreport's formula
            ' definitions.
            FillReportFields(crSubReportDocument, quote, BUS_Calculator)

            ' The long report adds annual premium, renewal costs and initial costs on top of the
            ' fields that the short report also sets.
            _report.SetParameterValue(_longReport.Parameter_AnnualPremium.ParameterFieldName, FormatReportValue(BUS_Calculator.AnnualPremium.ToEuroStringFormat(), True)) 'Update
            _report.SetParameterValue(_longReport.Parameter_RenewalCostMonthly.ParameterFieldName, FormatReportValue(BUS_Calculator.RenewalCostMonthly.ToEuroStringFormat(), True)) 'Update
            _report.SetParameterValue(_longReport.Parameter_IndexationPreText.ParameterFieldName, GetClaimIndexationString(BUS_Calculator.PreClaimIndexation))
            _report.SetParameterValue(_longReport.Parameter_IndexationPostText.ParameterFieldName, GetClaimIndexationString(BUS_Calculator.PostClaimEscalation))
            _report.SetParameterValue(_longReport.Parameter_ReportLayout.ParameterFieldName, FormatReportValue(printOptions.ReportLayout.ToString(), True))
            _report.SetParameterValue(_longReport.Parameter_SmokerStatus.ParameterFieldName, FormatReportValue(BelveRa.Resources.ModResourceStrings.GetSmokerStatusString(BUS_Calculator.LifeAssured_IsNonSmoker), True))
            _report.SetParameterValue(_longReport.Parameter_Occupation.ParameterFieldName, FormatReportValue(quote.Input.LifeAssured.OccupationDetails.Occupation, True))
            _report.SetParameterValue(_longReport.Parameter_EducationLevel.ParameterFieldName, FormatReportValue(GetEducationLevelString(quote.Input.LifeAssured.OccupationDetails.Education), True))
            ' As in the short report, the office-work parameter is set twice. The second call
            ' sends the band text from GetDeskWorkAllocationString.
            _report.SetParameterValue(_longReport.Parameter_OfficeWorkPerc.ParameterFieldName, FormatReportValue(quote.Input.LifeAssured.OccupationDetails.DeskWorkAllocation.ToString, True))
            _report.SetParameterValue(_longReport.Parameter_OfficeWorkPerc.ParameterFieldName, FormatReportValue(GetDeskWorkAllocationString(quote.Input.LifeAssured.OccupationDetails.DeskWorkAllocation), True))
            _report.SetParameterValue(_longReport.Parameter_Premium.ParameterFieldName, FormatReportValue(BUS_Calculator.Premium.ToEuroStringFormat(), True)) 'Update
            _report.SetParameterValue(_longReport.Parameter_CoverageEndDate.ParameterFieldName, FormatReportDateValue(quote.Input.CoverageEndDate, True))
            _report.SetParameterValue(_longReport.Parameter_ClaimEndDate.ParameterFieldName, FormatReportDateValue(quote.Input.ClaimEndDate, True))

            _report.SetParameterValue(_longReport.Parameter_DOB.ParameterFieldName, FormatReportDateValue(BUS_Calculator.LifeAssured_DateOfBirth.Value, True))
            _report.SetParameterValue(_longReport.Parameter_ClientName.ParameterFieldName, FormatReportValue(GetClientFullName(quote.Input.PolicyOwner), True))
            _report.SetParameterValue(_longReport.Parameter_CommDate.ParameterFieldName, FormatReportDateValue(BUS_Calculator.PolicyStartDate, True))
            _report.SetParameterValue(_longReport.Parameter_InsuredName.ParameterFieldName, FormatReportValue(GetClientFullName(quote.Input.LifeAssured), True))
            _report.SetParameterValue(_longReport.Parameter_IndexationPre.ParameterFieldName, FormatReportValue(BUS_Calculator.PreClaimIndexation.ToString(), True))
            _report.SetParameterValue(_longReport.Parameter_IndexationPost.ParameterFieldName, FormatReportValue(BUS_Calculator.PostClaimEscalation.ToString(), True))
            ' Payment frequency goes out in two forms: the lowercase local lookup here, and the
            ' shared resource helper's text on the next line.
            _report.SetParameterValue(_longReport.Parameter_PaymentFreq.ParameterFieldName, FormatReportValue(GetLowercaseFrequencyText(BUS_Calculator.PremiumFrequency), True))
            _report.SetParameterValue(_longReport.Parameter_ContributionPaymentFreq.ParameterFieldName, FormatReportValue(Resources.ModResourceStrings.GetFrequencyText(BUS_Calculator.PremiumFrequency), True))
            _report.SetParameterValue(_longReport.Parameter_DeferredPeriod.ParameterFieldName, FormatReportValue(GetDeferredPeriodString(BUS_Calculator.DeferredPeriod), True))
            _report.SetParameterValue(_longReport.Parameter_MonthlyIncome.ParameterFieldName, FormatReportValue(BUS_Calculator.MonthlyBenefit.ToEuroStringFormat(), True)) 'Update
            ' The broker flag is passed as a raw Boolean with no formatting. The broker detail
            ' parameters below are filled either way.
            _report.SetParameterValue(_longReport.Parameter_ShowBroker.ParameterFieldName, printOptions.PrintBroker)
            _report.SetParameterValue(_longReport.Parameter_BrokerageName.ParameterFieldName, FormatReportValue(broker.CompanyLine1, True))
            _report.SetParameterValue(_longReport.Parameter_BrokerName.ParameterFieldName, FormatReportValue(GetBrokerFullName(broker), True))
            _report.SetParameterValue(_longReport.Parameter_Address1.ParameterFieldName, FormatReportValue(GetBrokerStreetAddressLine(broker), True))
            ' Joins post code and town with a single space. With both values empty, the parameter
            ' is a single space.
            _report.SetParameterValue(_longReport.Parameter_Address2.ParameterFieldName, FormatReportValue(broker.PostCode + " " + broker.Town, True))
            _report.SetParameterValue(_longReport.Parameter_TelNumber.ParameterFieldName, FormatReportValue(broker.Telephone, True))
            _report.SetParameterValue(_longReport.Parameter_FaxNo.ParameterFieldName, FormatReportValue(broker.Telefax, True))
            _report.SetParameterValue(_longReport.Parameter_Email.ParameterFieldName, FormatReportValue(broker.Email, True))

            _report.SetParameterValue(_longReport.Parameter_InitialCosts.ParameterFieldName, FormatReportValue(BUS_Calculator.InitialCosts.ToEuroStringFormat(), True)) 'Update
            _report.SetParameterValue(_longReport.Parameter_RenewalCostYearly.ParameterFieldName, FormatReportValue(BUS_Calculator.RenewalCostYearly.ToEuroStringFormat(), True)) 'Update
            ' The print-engine version string is printed in the report.
            _report.SetParameterValue(_longReport.Parameter_APP_VER.ParameterFieldName, FormatReportValue(GetPrintEngineVersion(), True))
            ' The COBE value is requested from the calculator at print time.
            _report.SetParameterValue(_longReport.Parameter_COBE.ParameterFieldName, FormatReportValue(BUS_Calculator.GetCOBE(), True)) 'ver 3.0.1
            _report.SetParameterValue(_longReport.Parameter_ReportOption.ParameterFieldName, FormatReportValue(Convert.ToString(quote.Input.CalculationOffer), True))
            ' The term goes in raw, without a formatting helper, unlike most other parameters.
            _report.SetParameterValue(_longReport.Parameter_Term.ParameterFieldName, quote.Input.Term)


            Dim f As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinition
            Dim fields As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinitions = _report.DataDefinition.FormulaFields()

            ' Sets the three page-selection formulas. Each gets the formatted Yes resource text
            ' when its option is on and formatted empty text when it is off. Formulas with other
            ' names are left unchanged.
            For Each f In _report.DataDefinition.FormulaFields()
                Select Case f.Name
                    Case "PrintCoverPage"
                        If printOptions.IsPrintingCoverPage Then
                            f.Text = FormatReportValue(Resources.ReportStrings.Yes, False)
                        Else
                            f.Text = FormatReportValue(String.Empty, False)
                        End If
                    ' The IPID section is switched by the IsPrintingPIB option.
                    Case "PrintIPID"
                        If printOptions.IsPrintingPIB Then
                            f.Text = FormatReportValue(Resources.ReportStrings.Yes, False)
                        Else
                            f.Text = FormatReportValue(String.Empty, False)
                        End If
                    Case "PrintBI"
                        If printOptions.IsPrintingBI Then
                            f.Text = FormatReportValue(Resources.ReportStrings.Yes, False)
                        Else
                            f.Text = FormatReportValue(String.Empty, False)
                        End If
                End Select
            Next

            ' Disposes only the name-lookup instance. The caller owns _report.
            _longReport.Dispose()

            Return _report

        End Function

        ''' <summary>
        ''' Fills the report fields.
        ''' </summary>
        ''' <param name="crystalreport">The crystalreport.</param>
        ''' <param name="quote">The quote.</param>
        Private Shared Sub FillReportFields(ByVal crystalreport As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal quote As QuariNia.Products.BUS.BUS_Quote, ByVal BUS_Calculator As MivoTec.BUSCalcEngine.BUSCalculator)
            ' Walks every formula in the given document and overwrites the text of those whose
            ' names match a case below. Matching is an exact string comparison, so a formula that
            ' is renamed in the design keeps its designed text.
            Dim f As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinition
            For Each f In crystalreport.DataDefinition.FormulaFields()
                Select Case f.Name
                    Case "CommDate"
                        ' Formula texts use the same data sources as the main report's parameters,
                        ' so the subreport and the main report show matching dates and amounts.
                        f.Text = FormatReportDateValue(BUS_Calculator.PolicyStartDate, False)
                    Case "ClaimEndDate"
                        f.Text = FormatReportDateValue(quote.Input.ClaimEndDate, False)
                    Case "CoverageEndDate"
                        f.Text = FormatReportDateValue(quote.Input.CoverageEndDate, False)
                    Case "AnnualPremium"
                        f.Text = FormatReportValue(BUS_Calculator.AnnualPremium.ToEuroStringFormat(), False)
                    Case "MonthlyIncome"
                        f.Text = FormatReportValue(BUS_Calculator.MonthlyBenefit.ToEuroStringFormat(), False) 'update
                    Case "DeferredPeriod"
                        f.Text = FormatReportValue(GetDeferredPeriodString(BUS_Calculator.DeferredPeriod), False)
                    Case "Premium"
                        f.Text = FormatReportValue(BUS_Calculator.Premium.ToEuroStringFormat(), False)
                    Case "PreIndexPercent"
                        f.Text = FormatReportValue(GetClaimIndexationString(BUS_Calculator.PreClaimIndexation), False)
                    Case "PostIndexPercent"
                        f.Text = FormatReportValue(GetClaimIndexationString(BUS_Calculator.PostClaimEscalation), False)
                    ' The premium end date is shown as the coverage end date.
                    Case "PremiumEndDate"
                        f.Text = FormatReportDateValue(quote.Input.CoverageEndDate, False)
                    Case "PaymentFreq"
                        f.Text = FormatReportValue(GetLowercaseFrequencyText(BUS_Calculator.PremiumFrequency), False)
                    ' Needs a frequency code from 0 to 3, because the text must not be empty. It
                    ' drops the last character of the text; for a text of length n, Substring(0, n
                    ' - 1) keeps the first n - 1 characters. With an empty text the length would
                    ' be -1, and Substring throws.
                    Case "PaymentFreqNoe"
                        Dim tempString As String
                        tempString = GetLowercaseFrequencyText(BUS_Calculator.PremiumFrequency)
                        f.Text = FormatReportValue(tempString.Substring(0, Len(tempString) - 1), False)
                    ' The case label is lowercase "term". Select Case compares strings by the
                    ' module's Option Compare setting, so a formula named "Term" only matches if
                    ' that setting is Text.
                    Case "term"
                        f.Text = FormatReportValue(quote.Input.Term.ToString(), False)
                    Case "InitialCosts"
                        f.Text = FormatReportValue(BUS_Calculator.InitialCosts.ToEuroStringFormat(), False)
                    ' The monthly and yearly admin fee formulas take the calculator's renewal
                    ' costs, the same values as the long report's RenewalCost parameters.
                    Case "AdminFeeMonthly"
                        f.Text = FormatReportValue(BUS_Calculator.RenewalCostMonthly.ToEuroStringFormat(), False)
                    Case "AdminFeeYearly"
                        f.Text = FormatReportValue(BUS_Calculator.RenewalCostYearly.ToEuroStringFormat(), False)
                End Select
            Next
        End Sub

        ''' <summary>
        ''' This function will decode a given indexation percentage to a string value.
        ''' </summary>
        Private Shared Function GetClaimIndexationString(ByVal PreClaimIndexation As Integer) As String
            ' Starts empty, so any code other than 0 or 1 returns an empty string.
            Dim IndexationString As String = String.Empty

            ' Serves both pre-claim indexation and post-claim escalation, even though the
            ' parameter is named for the pre-claim value. For example, code 1 returns the
            ' Indexation3 resource text and code 2 returns an empty string.
            Select Case PreClaimIndexation
                Case 0
                    IndexationString = Reports.BUS_ReportStrings.IndexationKeine
                Case 1
                    IndexationString = Reports.BUS_ReportStrings.Indexation3
            End Select

            Return IndexationString
        End Function

        ''' <summary>
        ''' This function will return the education string for a given ID.
        ''' </summary>
        Friend Shared Function GetEducationLevelString(ByVal educationLevels As QuariNia.Contacts.Contact_Enums.EducationLevels) As String
            ' Any education level not listed below, if the enum has one, returns an empty string.
            Dim educationString As String = String.Empty
            ' Maps five enum members to resource texts. For example, Trained returns the
            ' OccupationalTraining text.
            Select Case educationLevels
                Case QuariNia.Contacts.Contact_Enums.EducationLevels.Unknown
                    educationString = Resources.ReportStrings.NoTraining
                Case QuariNia.Contacts.Contact_Enums.EducationLevels.Trained
                    educationString = Resources.ReportStrings.OccupationalTraining
                Case QuariNia.Contacts.Contact_Enums.EducationLevels.Higher
                    educationString = Resources.ReportStrings.AcademicDegree
                Case QuariNia.Contacts.Contact_Enums.EducationLevels.Student
                    educationString = Resources.ReportStrings.Student
                Case QuariNia.Contacts.Contact_Enums.EducationLevels.Tradesman
                    educationString = Resources.ReportStrings.Tradesman
            End Select
            Return educationString
        End Function

        ''' <summary>
        ''' This funciton will return the desk work allocation string for a given ID.
        ''' </summary>
        Friend Shared Function GetDeskWorkAllocationString(ByVal deskworkAllocation As QuariNia.Contacts.Contact_Enums.DeskworkAllocation) As String
            ' Returns an empty string for any allocation value outside the four bands.
            Dim deskworkString As String = String.Empty
            Select Case deskworkAllocation
                ' Each enum member maps to one band text. The resource names use ranges that end
                ' one below the next band's start (0To24, 25To49, 50To74), apart from the last
                ' band, 75To100.
                Case QuariNia.Contacts.Contact_Enums.DeskworkAllocation.ofspace0Percentto25Percent
                    deskworkString = Reports.BUS_ReportStrings.Allocation0To24
                Case QuariNia.Contacts.Contact_Enums.DeskworkAllocation.ofspace25Percentto50Percent
                    deskworkString = Reports.BUS_ReportStrings.Allocation25To49
                Case QuariNia.Contacts.Contact_Enums.DeskworkAllocation.ofspace50Percentto75Percent
                    deskworkString = Reports.BUS_ReportStrings.Allocation50To74
                Case QuariNia.Contacts.Contact_Enums.DeskworkAllocation.ofspace75Percentto100Percent
                    deskworkString = Reports.BUS_ReportStrings.Allocation75To100
            End Select
            Return deskworkString
        End Function

        ''' <summary>
        ''' Maps deferred period codes 0, 1 and 2 to resource texts. Any other code, such as 3,
        ''' returns an empty string.
        ''' </summary>
        Private Shared Function GetDeferredPeriodString(ByVal DeferredPeriod As Integer) As String
            Dim deferredPeriodString As String = String.Empty
            Select Case (DeferredPeriod)
                Case 0
                    deferredPeriodString = Reports.BUS_ReportStrings.DeferredPeriod0
                Case 1
                    deferredPeriodString = Reports.BUS_ReportStrings.DeferredPeriod1
                Case 2
                    deferredPeriodString = Reports.BUS_ReportStrings.DeferredPeriod2
            End Select
            Return deferredPeriodString

        End Function

        ''' <summary>
        ''' Maps frequency codes 0 monthly, 1 quarterly, 2 half-yearly and 3 yearly to resource
        ''' texts. Other codes return an empty string, which the PaymentFreqNoe formula cannot
        ''' handle.
        ''' </summary>
        Private Shared Function GetLowercaseFrequencyText(ByVal frequencyId As Integer) As String
            Dim frequencyText As String = String.Empty
            Select Case (frequencyId)
                Case 0
                    frequencyText = Reports.BUS_ReportStrings.FreqMonthly
                Case 1
                    frequencyText = Reports.BUS_ReportStrings.FreqQuarterly
                Case 2
                    frequencyText = Reports.BUS_ReportStrings.FreqHalfYearly
                Case 3
                    frequencyText = Reports.BUS_ReportStrings.FreqYearly

            End Select
            Return frequencyText

        End Function
    End Class


End Namespace
