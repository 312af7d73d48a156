' Builds the printable GIR illustration as a Crystal Reports document from a quote, its broker,
' the print options and a GIR calculator. GetReport creates the main report and opens its IPID
' subreport. It fills the formula fields of both reports through FillReportFields. It then binds
' the calculator's fund recordset to the fund values and surrender penalties subreports.
' FillReportFields sets each formula field by matching its name, and GetFrequencyID turns the
' calculator's payment frequency into the index that GetFrequencyText expects.
Imports SyraNor.Quotes.QuariNia.Printing
Imports SyraNor.Quotes.QuariNia.Products.GIR
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.BelveRa.Products.GIR.Reports
Imports SyraNor.Quotes.BelveRa.Resources.ModResourceStrings
Imports SyraNor.Quotes.BelveRa.Resources
Imports CrystalDecisions.CrystalReports.Engine
Imports ADODB

Namespace GIR
''' <summary>
''' Has only shared members and no fields, so no state carries over between calls and each GetReport
''' call works on its own new report.
''' </summary>
Public Class GIR_PrintEngine

    ''' <summary>
    ''' Returns a new GIR_Long report on each call, with its formulas filled and its data sources
    ''' bound; the caller receives the finished document.
    ''' </summary>
    Friend Shared Function GetReport(quote As GIR_Quote, broker As Broker, _
        printOptions As PrintOptions, GIR_Calculator As MivoTec.GIRCalcEngine.Calculator) As ReportDocument

        Dim MainReport As ReportDocument = New GIR_Long
        'open subreport 
        Dim SubReport As ReportDocument
        Dim SubReportTemp2 As ReportDocument
        ' A subreport keeps its own formula fields, separate from the main report's, so it is
        ' opened here and filled in its own pass.
        SubReportTemp2 = MainReport.OpenSubreport(SubReportNames.IPID_GIR)

        ' Both reports get the same fill. A formula name that one report does not define simply
        ' never matches a case, and a report formula with no matching case keeps its designed
        ' text.
        FillReportFields(MainReport, quote, broker, printOptions, GIR_Calculator)
        FillReportFields(SubReportTemp2, quote, broker, printOptions, GIR_Calculator)

        SubReport = MainReport.OpenSubreport(SubReportNames.FundValues)
        ' The fund table is fetched from the calculator only once and shared by both subreports
        ' below.
        Dim table As ADODB.Recordset = GIR_Calculator.GetFundTable
        ' Every table in the subreport is bound to the same recordset, whatever the table is named
        ' in the report design.
        For Each reportTable As CrystalDecisions.CrystalReports.Engine.Table In SubReport.Database.Tables
            reportTable.SetDataSource(table)
        Next

        ' The recordset fetched for fund values is bound again here, so the surrender penalties
        ' subreport reads the same fund table.
        SubReport = MainReport.OpenSubreport(SubReportNames.GIRSurrenderPenalties)
        For Each reportTable As CrystalDecisions.CrystalReports.Engine.Table In SubReport.Database.Tables
            reportTable.SetDataSource(table)
        Next

        ' Assigning to the function name sets the return value.
        GetReport = MainReport

    End Function

    ''' <summary>
    ''' Sets the text of each formula field whose name appears in the Select Case. Values are
    ''' wrapped by FormatReportValue, or by FormatReportDateValue for dates, before they are stored
    ''' as formula text.
    ''' </summary>
    Private Shared Sub FillReportFields(crystalreport As CrystalDecisions.CrystalReports.Engine.ReportDocument, _
            quote As GIR_Quote, broker As QuariNia.Contacts.Broker, printOptions As QuariNia.Printing.PrintOptions, _
                            GIR_Calculator As MivoTec.GIRCalcEngine.Calculator)

        Dim TempString As String = String.Empty
        For Each fieldDefinition As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinition In crystalreport.DataDefinition.FormulaFields

            ' Cleared on each pass so that a case never sees text left over from an earlier field.
            TempString = String.Empty
            Select Case fieldDefinition.Name

                ' Flag fields get the Yes string when the option is on and an empty value
                ' otherwise. The report tells the two states apart by that text.
                Case "PrintCoverPage"
                    If printOptions.IsPrintingCoverPage Then
                        fieldDefinition.Text = FormatReportValue(ReportStrings.Yes)
                    Else
                        fieldDefinition.Text = FormatReportValue(String.Empty)
                    End If

                Case "PrintIPID"
                    If printOptions.IsPrintingPIB Then
                        fieldDefinition.Text = FormatReportValue(ReportStrings.Yes)
                    Else
                        fieldDefinition.Text = FormatReportValue(String.Empty)
                    End If

                Case "PrintBI"

                    If printOptions.IsPrintingBI Then
                        fieldDefinition.Text = FormatReportValue(ReportStrings.Yes)
                    Else
                        fieldDefinition.Text = FormatReportValue(String.Empty)
                    End If
                Case "AufscubdauerYears"

                    fieldDefinition.Text = FormatReportValue(quote.Input.AufscubdauerYears.ToString)
                Case "AufscubdauerMonths"

                    fieldDefinition.Text = FormatReportValue(quote.Input.AufscubdauerMonths.ToString)
                Case "MaturityType"

                    ' Any option other than Immediate, including a deferred one, gives "D".
                    If quote.Input.Sofort = eMaturityDateOption.Immediate Then
                        fieldDefinition.Text = FormatReportValue("I")
                    Else
                        fieldDefinition.Text = FormatReportValue("D")
                    End If
                Case "ReportLayout"
                    fieldDefinition.Text = FormatReportValue(printOptions.ReportLayout.ToString)


                Case "IllustartedGrowthRate"  'used for lump sum gir only
                    ' Takes the growth rate at index 2 of the calculator's set, which differs from
                    ' the default rate used for DefaultRate.
                    fieldDefinition.Text = FormatReportValue(GIR_Calculator.GrowthRates.GetGrowthRate(2).Value.ToString)
                Case "GrowthRatelessRIY"
                    fieldDefinition.Text = FormatReportValue(GIR_Calculator.GrowthRatelessRIY.ToString)

                Case "RIY"
                    fieldDefinition.Text = FormatReportValue(GIR_Calculator.RIY.ToString)
                Case "RIYwithFMC"
                    fieldDefinition.Text = FormatReportValue(GIR_Calculator.RIYwithFMC.ToString)

                Case "DefaultRate"
                    ' The & operator turns the rate into text using the current culture, so 3.5
                    ' shows as "3,5 %" under a culture with a decimal comma.
                    TempString = GIR_Calculator.GrowthRates.DefaultGrowthRate.Value & " %"
                    fieldDefinition.Text = FormatReportValue(TempString)

                Case "FundName"
                    fieldDefinition.Text = FormatReportValue(GIR_Calculator.FundName(GIR_Calculator.FundSelected))

                Case "FundManagementPercentFee"
                    fieldDefinition.Text = FormatReportValue(GIR_Calculator.FundManagementPercentFee.ToString)

                Case "PenisonStartDate"
                    'deferral case.
                    If Not IsDate(GIR_Calculator.DeferralPeriod) Then
                        ' A DeferralPeriod that is not a date is read as a number of years and
                        ' added to the start year, keeping the start day and month. For example,
                        ' day 15, month 3 and a deferral of 5 give 15/3 of the year five later.
                        ' CDate reads the start date by the current culture's date settings.
                        TempString = CDate(GIR_Calculator.DateStart).AddMonths(CInt(Math.Round(Convert.ToDouble(GIR_Calculator.DeferralPeriod) * 12)))
                    Else
                        ' A DeferralPeriod that reads as a date is handed to the calculator
                        ' together with the start date to work out the pension date.
                        TempString = GIR_Calculator.CalculatePensionDate(GIR_Calculator.DateStart, GIR_Calculator.DeferralPeriod)
                    End If
                    ' Under implicit conversion a Date result is stored in TempString as a
                    ' culture-formatted string before it is formatted for the report.
                    fieldDefinition.Text = FormatReportDateValue(TempString)

                Case "InitialFundValue"
                    fieldDefinition.Text = FormatReportValue(GIR_Calculator.InitialFundValue.ToEuroStringFormat)

                Case "InitialIncome"
                    fieldDefinition.Text = FormatReportValue(GIR_Calculator.InitialPayment.ToEuroStringFormat)

                Case "GrossGrowthRate"
                    ' CStr formats the rate using the current culture's decimal separator, and "
                    ' %" is appended.
                    TempString = CStr(GIR_Calculator.GrossGrowthRate) & " %"
                    fieldDefinition.Text = FormatReportValue(TempString)

                Case "PremFreq"
                    ' The calculator's frequency is converted to an integer, then mapped to a
                    ' frequency ID, then to display text; a frequency of 12 gives ID 3.
                    fieldDefinition.Text = FormatReportValue(GetFrequencyText(GetFrequencyID(CInt(GIR_Calculator.SPremRegInc_Freq))))

                Case "IsRurup"
                    ' Always set to "0" for this product.
                    TempString = "0"
                    fieldDefinition.Text = FormatReportValue(TempString)

                Case "TotalInitalCosts"
                    TempString = GIR_Calculator.InitialCostsTotal.ToEuroStringFormat
                    fieldDefinition.Text = FormatReportValue(TempString)

                Case "ExampleFundValue"
                    TempString = GIR_Calculator.ExampleFundValue.ToEuroStringFormat
                    fieldDefinition.Text = FormatReportValue(TempString)

                Case "ExampleRenewalCosts"
                    TempString = GIR_Calculator.ExampleRenewalCosts.ToEuroStringFormat
                    fieldDefinition.Text = FormatReportValue(TempString)

                Case "ExampleYear"
                    TempString = CStr(GIR_Calculator.ExampleYear)
                    fieldDefinition.Text = FormatReportValue(TempString)

                Case "ClientName"
                    fieldDefinition.Text = FormatReportValue(GetClientFullName(quote.Input.PolicyOwner))

                Case "InsuredName"
                    fieldDefinition.Text = FormatReportValue(GetClientFullName(quote.Input.LifeAssured))

                Case "Gender"
                    ' The calculator's sex indicator is converted to an integer before it is
                    ' looked up as text.
                    fieldDefinition.Text = FormatReportValue(GetGenderString(CInt(GIR_Calculator.sexind)))

                Case "EntryAge"
                    fieldDefinition.Text = FormatReportValue(quote.Input.AgeAtCommencement.Value.ToString)

                Case "DOB"
                    fieldDefinition.Text = FormatReportDateValue(quote.Input.LifeAssured.DateOfBirth.Value)

                Case "CommDate"
                    fieldDefinition.Text = FormatReportDateValue(GIR_Calculator.DateStart)

                Case "SinglePrem"
                    ' Only the policyholder component's single premium is printed.
                    fieldDefinition.Text = FormatReportValue(GIR_Calculator.SinglePremium(ePolicyLifeComponent.PolicyHolder).ToEuroStringFormat)

                Case "BrokerName"
                    fieldDefinition.Text = FormatReportValue(GetBrokerFullName(broker))

                Case "BrokerDescription"
                    ' Always left empty.
                    fieldDefinition.Text = FormatReportValue(String.Empty)

                Case "BrokerageName"
                    fieldDefinition.Text = FormatReportValue(broker.CompanyLine1)

                Case "ShowBroker"
                    If printOptions.PrintBroker Then
                        fieldDefinition.Text = FormatReportValue(ReportStrings.Yes)
                    Else
                        fieldDefinition.Text = FormatReportValue(String.Empty)
                    End If

                Case "Address1"
                    fieldDefinition.Text = FormatReportValue(GetBrokerStreetAddressLine(broker))

                Case "Address2"
                    ' Postcode and town are joined by one space, so two empty values still give a
                    ' single space.
                    fieldDefinition.Text = FormatReportValue(String.Concat(broker.PostCode, " ", broker.Town))

                Case "TelNumber"
                    fieldDefinition.Text = FormatReportValue(broker.Telephone)

                Case "FaxNo"
                    fieldDefinition.Text = FormatReportValue(broker.Telefax)

                Case "Email"
                    fieldDefinition.Text = FormatReportValue(broker.Email)

                Case "APP_VER"
                    fieldDefinition.Text = FormatReportValue(GetPrintEngineVersion)

                Case "COBE"
                    ' A non-empty override always wins. A null or empty override falls back to the
                    ' calculator's own label.
                    If String.IsNullOrEmpty(printOptions.CobeLabelOverride) Then
                        fieldDefinition.Text = FormatReportValue(GIR_Calculator.GetCobe)
                    Else
                        fieldDefinition.Text = FormatReportValue(printOptions.CobeLabelOverride)
                    End If

                Case "LatestCommDate"
                    ' Uses the same test as PenisonStartDate. A numeric period is years converted
                    ' to whole months, and Math.Round rounds halves to even: 2.5 gives 30 months,
                    ' 0.125 gives 1.5 and so 2 months, and 0.375 gives 4.5 and so 4 months.
                    If Not IsDate(GIR_Calculator.DeferralPeriod) Then
                        TempString = CDate(GIR_Calculator.DateStart).AddMonths(CInt(Math.Round(Convert.ToDouble(GIR_Calculator.DeferralPeriod) * 12)))
                    Else
                        ' A period that is already a date is used as the latest commencement date
                        ' unchanged, with no calculator call.
                        TempString = GIR_Calculator.DeferralPeriod
                    End If
                    fieldDefinition.Text = FormatReportDateValue(TempString)

                Case "MonthlyAdminFee"
                    TempString = GIR_Calculator.MonthlyAdminFee.ToEuroStringFormat
                    fieldDefinition.Text = FormatReportValue(TempString)

                Case "AdminFee"
                    TempString = GIR_Calculator.PolicyAdminFee.ToEuroStringFormat
                    fieldDefinition.Text = FormatReportValue(TempString)

                Case "IsGrossNet"
                    ' Only the Net growth rate type gives "N"; every other type prints as "G".
                    If quote.Input.FundGrowthRateType = GrowthRateGroupType.Net Then
                        fieldDefinition.Text = FormatReportValue("N")
                    Else
                        fieldDefinition.Text = FormatReportValue("G")
                    End If

            End Select
        Next

    End Sub


    ''' <summary>
    ''' Maps frequency codes 1, 3, 6 and 12 to IDs 0 to 3. Any other code matches no case, so the
    ''' function returns the Integer default of 0, the same ID as code 1.
    ''' </summary>
    Private Shared Function GetFrequencyID(ByVal frequencyCode As Decimal) As Integer
        Select Case frequencyCode
            Case 1
                Return 0
            Case 3
                Return 1
            Case 6
                Return 2
            Case 12
                Return 3
        End Select

    End Function



End Class
End Namespace
