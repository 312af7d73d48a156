' Builds the printable quote document for this product: it loads the report, writes values from
' the quote, broker, print options and calculator into the report's named formula fields, and
' passes three headline figures as report parameters. GetReport creates the main report and fills
' its fields first. It then opens the IPID subreport and fills that too, but only when the print
' options ask for it. FillReportFields is the one mapping routine shared by both documents: it
' walks every formula field, sets only those whose names it recognises, and leaves any other field
' with the text the report already holds. Each value passes through FormatReportValue or
' FormatReportDateValue before it is assigned.
Imports SyraNor.Quotes.MivoTec.RLSCalcEngine
Imports SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods

Namespace RLS

    Public Class RLS_PrintEngine

#Region " Public Methods "
        ''' <summary>
        ''' Returns the filled main report, which the caller then owns. The main report's fields are
        ''' filled before the subreport is opened, and the subreport is filled only after the
        ''' parameters are set.
        ''' </summary>
        Friend Shared Function GetReport(ByVal quote As QuariNia.Products.RLS.RLS_Quote, ByVal broker As QuariNia.Contacts.Broker, ByVal printOptions As QuariNia.Printing.PrintOptions, ByVal quoteCalculator As RLSCalculator) As CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim report As CrystalDecisions.CrystalReports.Engine.ReportDocument = New Reports.RLS_Long
            Dim IPID As CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim formulaFields As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinitions = report.DataDefinition.FormulaFields

            FillReportFields(report, quote, broker, printOptions, quoteCalculator)

            ' This second RLS_Long instance is used only to read parameter field names from its
            ' typed parameter properties. The values themselves are set on report, and the helper
            ' instance is closed and disposed once the names have been read.
            Dim annualIPIDReport As SyraNor.Quotes.BelveRa.Products.RLS.Reports.RLS_Long = New SyraNor.Quotes.BelveRa.Products.RLS.Reports.RLS_Long
            IPID = report.OpenSubreport(Resources.SubReportNames.IPID_RLS)
            ' The term is passed as the calculator's raw value. The premium and renewal figures
            ' below are first turned into euro strings, then formatted with True as the second
            ' argument, whereas every field text in FillReportFields uses False.
            report.SetParameterValue(annualIPIDReport.Parameter_Term.ParameterFieldName, quoteCalculator.PolicyTerm)
            report.SetParameterValue(annualIPIDReport.Parameter_AnnualPremium.ParameterFieldName, FormatReportValue(quoteCalculator.AnnualPremium.ToEuroStringFormat(), True))
            report.SetParameterValue(annualIPIDReport.Parameter_RenewalCostMonthly.ParameterFieldName, FormatReportValue(quoteCalculator.MonthlyRenewalCosts.ToEuroStringFormat(), True))
            annualIPIDReport.Close()
            annualIPIDReport.Dispose()

            ' The same IsPrintingPIB flag also drives the PrintIPID field. When the flag is off,
            ' the subreport's fields keep whatever the report was loaded with.
            If (printOptions.IsPrintingPIB) Then
                FillReportFields(IPID, quote, broker, printOptions, quoteCalculator)
            End If

            Return report
        End Function

#End Region

#Region " Private Methods "
        ''' <summary>
        ''' Works on either the main report or its IPID subreport. For each formula field whose name
        ''' matches a case, it sets the field text from the inputs; fields with no matching case are
        ''' not touched.
        ''' </summary>
        Private Shared Sub FillReportFields(ByVal crystalreport As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal quote As QuariNia.Products.RLS.RLS_Quote, ByVal broker As QuariNia.Contacts.Broker, ByVal printOptions As QuariNia.Printing.PrintOptions, ByVal quoteCalculator As RLSCalculator)
            Dim strLifeAssured As String = String.Empty

            For Each formulaField As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinition In crystalreport.DataDefinition.FormulaFields
                ' strLifeAssured is cleared on every pass and is only used by the ProductId case.
                strLifeAssured = String.Empty

                Select Case formulaField.Name
                    ' The print flags share one encoding: the "on" state writes ReportStrings.Yes
                    ' and the "off" state writes an empty string, and the report tests for that
                    ' difference.
                    Case "PrintCoverPage"
                        If (printOptions.IsPrintingCoverPage) Then
                            formulaField.Text = FormatReportValue(Resources.ReportStrings.Yes, False)
                        Else
                            formulaField.Text = FormatReportValue(String.Empty, False)
                        End If
                    Case "PrintIPID"
                        If (printOptions.IsPrintingPIB) Then
                            formulaField.Text = FormatReportValue(Resources.ReportStrings.Yes, False)
                        Else
                            formulaField.Text = FormatReportValue(String.Empty, False)
                        End If
                    Case "PrintBI"
                        If (printOptions.IsPrintingBI) Then
                            formulaField.Text = FormatReportValue(Resources.ReportStrings.Yes, False)
                        Else
                            formulaField.Text = FormatReportValue(String.Empty, False)
                        End If
                    Case "ReportLayout"
                        formulaField.Text = FormatReportValue(printOptions.ReportLayout.ToString(), False)
                    Case "ProductId"
                        strLifeAssured = CStr(quoteCalculator.ProductID)
                        formulaField.Text = FormatReportValue(strLifeAssured, False)
                    Case "ClientName"
                        formulaField.Text = FormatReportValue(GetClientFullName(quote.Input.PolicyOwner), False)
                    ' Second-life presence is written as the text "1" or "0", not as the Yes/empty
                    ' pair used for the print flags.
                    Case "DualLife"
                        If (quoteCalculator.IsSecondLife) Then
                            formulaField.Text = FormatReportValue("1", False)
                        Else
                            formulaField.Text = FormatReportValue("0", False)
                        End If
                    Case "InsuredName"
                        formulaField.Text = FormatReportValue(GetClientFullName(quote.Input.LifeAssured1), False)
                    Case "InsuredName2"
                        formulaField.Text = FormatReportValue(GetClientFullName(quote.Input.LifeAssured2), False)
                    Case "EntryAge"
                        formulaField.Text = FormatReportValue(quoteCalculator.LifeAssured1_AgeAtCommencement.ToString(), False)
                    Case "EntryAge2"
                        formulaField.Text = FormatReportValue(quoteCalculator.LifeAssured2_AgeAtCommencement.ToString(), False)
                    ' The first life's date of birth is read with .Value and no HasValue check, so
                    ' it must be set whenever the report contains a DOB field.
                    Case "DOB"
                        formulaField.Text = FormatReportDateValue(quoteCalculator.LifeAssured1_DateOfBirth.Value, False)
                    Case "DOB2"
                        ' With no second date of birth, DOB2 is not assigned at all and keeps the
                        ' report's own text.
                        If (quoteCalculator.LifeAssured2_DateOfBirth.HasValue) Then
                            formulaField.Text = FormatReportDateValue(quoteCalculator.LifeAssured2_DateOfBirth.Value, False)
                        End If
                    Case "SmokerStatus"
                        ' Any life not flagged as a non-smoker is printed as a smoker.
                        If (Not (quoteCalculator.LifeAssured1_IsNonSmoker)) Then
                            formulaField.Text = FormatReportValue(Resources.ReportStrings.SmokerString, False)
                        Else
                            formulaField.Text = FormatReportValue(Resources.ReportStrings.NonSmokerString, False)
                        End If
                    Case "SmokerStatus2"
                        If (Not (quoteCalculator.LifeAssured2_IsNonSmoker)) Then
                            formulaField.Text = FormatReportValue(Resources.ReportStrings.SmokerString, False)
                        Else
                            formulaField.Text = FormatReportValue(Resources.ReportStrings.NonSmokerString, False)
                        End If
                    ' Motorcyclist fields use the Ja/Nein strings rather than Yes/empty.
                    Case "Motorcyclist"
                        If (quoteCalculator.LifeAssured1_IsMotorcyclist) Then
                            formulaField.Text = FormatReportValue(Resources.ReportStrings.Ja, False)
                        Else
                            formulaField.Text = FormatReportValue(Resources.ReportStrings.Nein, False)
                        End If
                    Case "Motorcyclist2"
                        If (quoteCalculator.LifeAssured2_IsMotorcyclist) Then
                            formulaField.Text = FormatReportValue(Resources.ReportStrings.Ja, False)
                        Else
                            formulaField.Text = FormatReportValue(Resources.ReportStrings.Nein, False)
                        End If
                    Case "Indexation"
                        formulaField.Text = FormatReportValue(quoteCalculator.IndexationRate.ToString(), False)
                    Case "CommDate"
                        formulaField.Text = FormatReportDateValue(CDate(quoteCalculator.PolicyStartDate), False)
                    Case "BenefitBasis"
                        formulaField.Text = FormatReportValue((quoteCalculator.BenefitBasis.ToString()), False)
                    Case "PolicyEndDate"
                        ' The end date is the start date plus PolicyTerm whole calendar years. For
                        ' example, a start on the 1st of March with a 25-year term ends on the 1st
                        ' of March 25 years later. DateAdd moves a 29 February start to 28
                        ' February when the target year is not a leap year.
                        Dim policyEndingDate As Date = DateAdd("yyyy", quoteCalculator.PolicyTerm, CDate(quoteCalculator.PolicyStartDate))
                        formulaField.Text = FormatReportDateValue(policyEndingDate, False)
                    Case "PaymentFreq"
                        ' The frequency value is mapped to display text through the shared
                        ' resource lookup.
                        formulaField.Text = FormatReportValue(Resources.ModResourceStrings.GetFrequencyText(quoteCalculator.PremiumFrequency), False)
                    Case "ShowBroker"
                        ' The broker detail fields below are filled whatever PrintBroker says;
                        ' only this ShowBroker field carries the choice into the report.
                        If (printOptions.PrintBroker) Then
                            formulaField.Text = FormatReportValue(Resources.ReportStrings.Yes, False)
                        Else
                            formulaField.Text = FormatReportValue(String.Empty, False)
                        End If
                    Case "BrokerageName"
                        formulaField.Text = FormatReportValue(broker.CompanyLine1, False)
                    Case "BrokerName"
                        formulaField.Text = FormatReportValue(GetBrokerFullName(broker), False)
                    Case "Address1"
                        formulaField.Text = FormatReportValue(GetBrokerStreetAddressLine(broker), False)
                    Case "Address2"
                        ' Postcode and town are joined with one space, so if both are empty the
                        ' field text is a single space.
                        formulaField.Text = FormatReportValue(broker.PostCode & " " & broker.Town, False)
                    Case "TelNumber"
                        formulaField.Text = FormatReportValue((broker.Telephone), False)
                    Case "FaxNo"
                        formulaField.Text = FormatReportValue((broker.Telefax), False)
                    Case "Email"
                        formulaField.Text = FormatReportValue((broker.Email), False)
                    ' The literal here must match the report's formula field name exactly as
                    ' spelled, or the case never fires and the field stays unset.
                    Case "InitalCosts"
                        formulaField.Text = FormatReportValue(quoteCalculator.InitialCosts.ToEuroStringFormat(), False)
                    Case "RenewalCosts"
                        formulaField.Text = FormatReportValue(quoteCalculator.RenewalCosts.ToEuroStringFormat(), False)
                    ' MonthlyRenewalCosts is written here as field text and is also passed as the
                    ' RenewalCostMonthly parameter in GetReport.
                    Case "RenewalCostMonthly"
                        formulaField.Text = FormatReportValue(quoteCalculator.MonthlyRenewalCosts.ToEuroStringFormat(), False)
                    Case "AnnualPrem"
                        formulaField.Text = FormatReportValue(quoteCalculator.AnnualPremium.ToEuroStringFormat(), False)
                    Case "APP_VER"
                        formulaField.Text = FormatReportValue(GetPrintEngineVersion(), False)
                    Case "COBE"
                        ' A non-empty override label takes precedence. A null or empty override
                        ' falls back to the calculator's GetCOBE value.
                        If (String.IsNullOrEmpty(printOptions.CobeLabelOverride)) Then
                            formulaField.Text = FormatReportValue(quoteCalculator.GetCOBE(), False)
                        Else
                            formulaField.Text = FormatReportValue(printOptions.CobeLabelOverride, False)
                        End If
                    Case "ReportOption"
                        ' Convert.ToString turns CalculationOffer into text before formatting.
                        formulaField.Text = FormatReportValue(Convert.ToString(quote.Input.CalculationOffer), False)
                    Case "Premium"
                        ' The Premium field takes RegularPremium, which is a separate figure from
                        ' the AnnualPremium written to AnnualPrem.
                        formulaField.Text = FormatReportValue(quoteCalculator.RegularPremium.ToEuroStringFormat(), False)
                    Case "SumAssuredLife"
                        formulaField.Text = FormatReportValue((quoteCalculator.Life1SumAssured.ToEuroStringFormat()), False)
                    Case "SumAssuredLife2"
                        formulaField.Text = FormatReportValue((quoteCalculator.Life2SumAssured.ToEuroStringFormat()), False)
                    ' The term appears here as field text and is also set as the Term parameter in
                    ' GetReport.
                    Case "Term"
                        formulaField.Text = FormatReportValue((quoteCalculator.PolicyTerm.ToString()), False)
                End Select
            Next
        End Sub
#End Region
    End Class

End Namespace
