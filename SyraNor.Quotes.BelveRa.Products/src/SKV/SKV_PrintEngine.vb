' Builds the long SKV quote report by filling Crystal Reports formula fields from a quote, a
' broker, print options and an already computed calculator. GetReport first derives two flags from
' the calculator. One marks a lifelong or WOL case and the other marks a quote with any loading.
' It then optionally computes the secondary premiums and fills the main report. Next it binds the
' fund table to the table subreport and, when PIB printing is on, fills the IPID subreports for
' one or both lives. Every fill goes through FillReportFields, which matches formula fields by
' name and writes formatted text into them.
Imports SyraNor.Quotes.MivoTec
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods
Imports SyraNor.Quotes.QuariNia.Printing
Imports modUtils = SyraNor.Quotes.BelveRa.modUtils

Imports SyraNor.Quotes.BelveRa.Resources
Imports SyraNor.Quotes.QuariNia.Products.SKV
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace SKV
''' <summary>
''' Stateless helper. Its shared methods share no fields, so every input travels through parameters
''' from GetReport down to FillReportFields.
''' </summary>
Friend Class SKV_PrintEngine

    ''' <summary>
    ''' The calculator must already hold the results for this quote, because this method only reads
    ''' its properties and calls Premium10 and GetFundTable. The returned document is the main
    ''' report with its subreports filled in place.
    ''' </summary>
    Friend Shared Function GetReport(ByVal quote As SKV_Quote, ByVal broker As Broker, ByVal printOptions As PrintOptions, ByVal quoteCalculator As SyraNor.Quotes.MivoTec.SKVCalcEngine.Calculator) As ReportDocument

        ' Each call creates a fresh report instance, so formula text written below never carries
        ' over from an earlier quote.
        Dim SKV_Long As ReportDocument = New Reports.SKV_Long

        'This is for IPID & PIB enabled
        Dim ipidSubreport = SKV_Long.OpenSubreport(SubReportNames.IPID_SKV)
        ' All four IPID subreport handles are opened up front, but only one per life is filled
        ' below, chosen by that life's cover option.
        Dim pibSubreport = SKV_Long.OpenSubreport(SubReportNames.IPID_SKV2nd)
        Dim ipidSKV8_5 = SKV_Long.OpenSubreport(SubReportNames.IPID_SKV8_5)
        Dim pibSKV2nd8_5 = SKV_Long.OpenSubreport(SubReportNames.IPID_SKV2nd_8_5)

        ' Now open remaining subreports
        Dim SKV_Table = SKV_Long.OpenSubreport(SubReportNames.SKVTable)


        ' True when wol equals 1 or either WOL check flag is set. It is passed to FillReportFields
        ' as isLifelong and drives the Ziellaufzeit, ContractDuration, LLCover and ShowPremTable
        ' fields.
        Dim wopPIB As Boolean = (quoteCalculator.wol = 1 OrElse quoteCalculator.WOLMinPremCheck) OrElse quoteCalculator.WOLbothCheck
        ' True when any loading figure on the calculator is nonzero, for life, SI, WOP or CDB on
        ' either life. It is passed as isRated, which switches the displayed premium to LoadedPrem
        ' and masks the secondary premiums.
        Dim fundFlag As Boolean = quoteCalculator.loadlifeper2 <> 0 OrElse quoteCalculator.loadlifemill2 <> 0 OrElse quoteCalculator.loadlifemillyears2 <> 0 _
                           OrElse quoteCalculator.loadsiper2 <> 0 OrElse _
                               quoteCalculator.loadlifeper <> 0 OrElse quoteCalculator.loadlifemill <> 0 OrElse quoteCalculator.loadlifemillyears <> 0 OrElse quoteCalculator.loadsiper <> 0 OrElse _
                               quoteCalculator.loadlifeper2 <> 0 OrElse quoteCalculator.loadlifemill2 <> 0 OrElse quoteCalculator.loadlifemillyears2 <> 0 OrElse quoteCalculator.loadsiper2 <> 0 OrElse quoteCalculator.loadwopper <> 0 OrElse quoteCalculator.loadCDBper <> 0 OrElse quoteCalculator.loadCDBper2 <> 0


        ' Premium12 and Premium22 stay zero unless the condition below holds. FillReportFields
        ' prints a zero as "-".
        Dim Premium12 As Double
        Dim Premium22 As Double

        ' Secondary premiums are computed only for a non-lifelong case where both lives stay under
        ' 100 ten years after term end. For example, ages 40 and 45 with TermFinal 30 give 80 and
        ' 85, so they are computed. A second-life age of 62 gives 102, so both are zeroed. The
        ' second-life age is tested even when the quote is single life, and "And" evaluates every
        ' operand.
        If Not wopPIB And quote.Input.AgeAtCommencementLife1 + quoteCalculator.TermFinal + 10 < 100 And quote.Input.AgeAtCommencementLife2 + quoteCalculator.TermFinal + 10 < 100 Then
            ' The call must come before the two reads below, because the premiums are taken from
            ' the calculator's properties right after it runs. It receives the same indexation
            ' label that the Indexation field prints.
            quoteCalculator.Premium10(DynamicRate(quoteCalculator.index))
            Premium12 = quoteCalculator.Premium12
            Premium22 = quoteCalculator.Premium22
        Else
            Premium12 = 0
            Premium22 = 0
        End If

        ' The fund table is fetched after the Premium10 step and is used only as the data source
        ' of the table subreport.
        Dim fundTable = quoteCalculator.GetFundTable()

        ' The main report is filled with person number "0". The PIB subreports below use "1" and
        ' "2" for the first and second life.
        FillReportFields(SKV_Long, "0", quote, broker, printOptions, quoteCalculator, wopPIB, fundFlag, Premium12, Premium22)

        'For each table object in the subreport's Database.Tables
        'set the datasource to the fund table
        'Since 'tables' is an IList, use an enumerator. Attempting to directly assign to 'tables.Item(i)'
        'will not work since it has no property setter.
        For Each rptTable As Table In SKV_Table.Database.Tables
            ' Every table in the table subreport gets the same fund table object as its data
            ' source.
            rptTable.SetDataSource(fundTable)
        Next

        ' Without PIB printing no IPID subreport is filled, so those subreports keep the formula
        ' text defined in the report design.
        If printOptions.IsPrintingPIB Then

            ' Cover option "1" or "2" selects the standard IPID layout. Any other option value
            ' selects the 8_5 variant.
            If quoteCalculator.Option1.ToString() = "1" Or quoteCalculator.Option1.ToString() = "2" Then
                FillReportFields(ipidSubreport, "1", quote, broker, printOptions, quoteCalculator, wopPIB, fundFlag, Premium12, Premium22)
            Else
                FillReportFields(ipidSKV8_5, "1", quote, broker, printOptions, quoteCalculator, wopPIB, fundFlag, Premium12, Premium22)
            End If

            ' The second life's IPID is filled only for dual-life quotes, using Option2 in the
            ' same way as Option1 above.
            If quote.Input.IsDualLife Then
                If quoteCalculator.Option2.ToString() = "1" Or quoteCalculator.Option2.ToString() = "2" Then
                    FillReportFields(pibSubreport, "2", quote, broker, printOptions, quoteCalculator, wopPIB, fundFlag, Premium12, Premium22)
                Else
                    FillReportFields(pibSKV2nd8_5, "2", quote, broker, printOptions, quoteCalculator, wopPIB, fundFlag, Premium12, Premium22)
                End If

            End If
        End If

        ' The subreports filled above belong to this document, so returning it carries all of
        ' their field values.
        Return SKV_Long

    End Function

    ''' <summary>
    ''' Writes text into each formula field whose name it recognises. The fields of a given report
    ''' are filled from one call. isLifelong and isRated arrive as wopPIB and fundFlag from
    ''' GetReport. premium12 and premium22 are the values already chosen there, possibly zero.
    ''' </summary>
    Private Shared Sub FillReportFields(ByVal crystalreport As ReportDocument, ByVal personNum As String, ByVal quote As SKV_Quote, ByVal broker As Broker, ByVal printOptions As PrintOptions, ByVal quoteCalculator As SyraNor.Quotes.MivoTec.SKVCalcEngine.Calculator, ByVal isLifelong As Boolean, ByVal isRated As Boolean, ByVal premium12 As Double, ByVal premium22 As Double)

        ' Holds a value that is computed before formatting. It is used only by some cases.
        Dim sFieldValue As String = String.Empty

        ' Setting the values for all the formula fields in the report
        For Each formulaDefinition As FormulaFieldDefinition In crystalreport.DataDefinition.FormulaFields
            ' It is reset for each field so that a value built for one field cannot appear in
            ' another.
            sFieldValue = String.Empty

            ' The match is by exact field name. Any formula field not listed here keeps the text
            ' it already has in the report.
            Select Case formulaDefinition.Name

                Case "PersonNum"
                    formulaDefinition.Text = modUtils.FormatReportValue(personNum, False)
                Case "PrintCoverPage"
                    If printOptions.IsPrintingCoverPage Then
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.Yes, False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(String.Empty, False)
                    End If
                Case "PrintIPID"
                    If printOptions.IsPrintingPIB Then
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.Yes, False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(String.Empty, False)
                    End If
                Case "PrintBI"
                    If printOptions.IsPrintingBI Then
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.Yes, False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(String.Empty, False)
                    End If
                Case "RenewalCostMonthly"
                    ' This uses the calculator's own monthly fee for year 1, while MonthlyAdminFee
                    ' below divides the annual fee itself.
                    formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.MonthlyAdminFee(1).ToEuroStringFormat(), False)
                Case "AnnualPremium"
                    formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.AnnualPremium.ToEuroStringFormat(), False)
                Case "DefaultRate"
                    ' The default growth rate is printed as a plain number with " %" appended,
                    ' without euro formatting.
                    formulaDefinition.Text = modUtils.FormatReportValue(String.Concat(CStr(quoteCalculator.GrowthRates.DefaultGrowthRate.Value), " %"), False)
                Case "TotalInitalCosts"
                    formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.InitialCostsTotal.ToEuroStringFormat(), False)

                Case "ExamplePremiumThatYear"
                    ' The example year is converted to an integer so that it can index the
                    ' per-year premium lookup. DynamicRenewalCosts uses the same year.
                    sFieldValue = quoteCalculator.TotalPremiumInYear(Convert.ToInt32(quoteCalculator.ExampleYear)).ToEuroStringFormat()
                    formulaDefinition.Text = modUtils.FormatReportValue(sFieldValue, False)

                Case "ExampleYear"
                    formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.ExampleYear.ToString(), False)

                Case "ExampleRenewalCosts"
                    formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.ExampleRenewalCosts.ToEuroStringFormat(), False)

                Case "DynamicRenewalCosts"
                    sFieldValue = quoteCalculator.RenewalCosts(Convert.ToInt32(quoteCalculator.ExampleYear)).ToEuroStringFormat()
                    formulaDefinition.Text = modUtils.FormatReportValue(sFieldValue, False)

                Case "AdminFee"
                    formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.AdminFee(1).ToEuroStringFormat(), False)

                Case "MonthlyAdminFee"
                    ' The annual year-1 admin fee is divided by 12. For example, 120 becomes 10
                    ' before euro formatting.
                    formulaDefinition.Text = modUtils.FormatReportValue((quoteCalculator.AdminFee(1) / 12).ToEuroStringFormat(), False)

                Case "RegularPremiumYear1"
                    formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.PremiumInYear(1).ToEuroStringFormat(), False)
                Case "RenewalCostsYear1"
                    formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.RenewalCosts(1).ToEuroStringFormat(), False)
                Case "ReportLayout"
                    formulaDefinition.Text = modUtils.FormatReportValue(printOptions.ReportLayout.ToString(), False)

                Case "ReportOption"
                    ' A rated quote, meaning any loading is present, prints "1" here and an
                    ' unrated quote prints "0".
                    If isRated = True Then
                        sFieldValue = "1"
                    Else
                        sFieldValue = "0"
                    End If
                    formulaDefinition.Text = modUtils.FormatReportValue(sFieldValue, False)

                Case "ClientName"
                    formulaDefinition.Text = modUtils.FormatReportValue(modUtils.GetClientFullName(quote.Input.PolicyOwner), False)
                Case "InsuredName"
                    formulaDefinition.Text = modUtils.FormatReportValue(modUtils.GetClientFullName(quote.Input.LifeAssured1), False)
                Case "InsuredName2"
                    ' For a single-life quote this field is not written and keeps its design-time
                    ' text. The Gender2, DOB2, EntryAge2 and SmokerStatus2 cases below do not
                    ' check IsDualLife.
                    If quote.Input.IsDualLife Then
                        formulaDefinition.Text = modUtils.FormatReportValue(modUtils.GetClientFullName(quote.Input.LifeAssured2), False)
                    End If
                Case "DualLife"
                    If quote.Input.IsDualLife Then
                        formulaDefinition.Text = modUtils.FormatReportValue("Y", False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue("N", False)
                    End If
                Case "COBE"
                    ' A non-empty override label from the print options takes precedence over the
                    ' calculator's value.
                    If String.IsNullOrEmpty(printOptions.CobeLabelOverride) Then
                        formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.GetCobe(), False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(printOptions.CobeLabelOverride, False)
                    End If

                Case "Gender"
                    ' Only the code "0" maps to Male. Any other value, including an empty one,
                    ' prints Female.
                    If quote.Input.LifeAssured1.Gender = "0" Then
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.Male, False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.Female, False)
                    End If
                Case "Gender2"
                    If quote.Input.LifeAssured2.Gender = "0" Then
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.Male, False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.Female, False)
                    End If

                Case "DOB"
                    ' A missing date of birth prints the NotSpecified text instead of a date.
                    If quote.Input.LifeAssured1.DateOfBirth.HasValue Then
                        formulaDefinition.Text = modUtils.FormatReportDateValue(quote.Input.LifeAssured1.DateOfBirth.Value, False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.NotSpecified, False)
                    End If
                Case "DOB2"
                    If quote.Input.LifeAssured2.DateOfBirth.HasValue Then
                        formulaDefinition.Text = modUtils.FormatReportDateValue(quote.Input.LifeAssured2.DateOfBirth.Value, False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.NotSpecified, False)
                    End If

                Case "EntryAge"
                    formulaDefinition.Text = modUtils.FormatReportValue(quote.Input.AgeAtCommencementLife1.ToString(), False)
                Case "EntryAge2"
                    formulaDefinition.Text = modUtils.FormatReportValue(quote.Input.AgeAtCommencementLife2.ToString(), False)

                Case "SmokerStatus"
                    If quote.Input.LifeAssured1.IsNonSmoker Then
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.NonSmokerString, False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.SmokerString, False)
                    End If
                Case "SmokerStatus2"
                    If quote.Input.LifeAssured2.IsNonSmoker Then
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.NonSmokerString, False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.SmokerString, False)
                    End If

                Case "CoverType"
                    formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.Option1.ToString(), False)
                Case "CoverType2"
                    formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.Option2.ToString(), False)

                Case "SumAssuredLife"
                    ' Cover option 2 always shows a fixed sum of 2000 instead of the calculated
                    ' life sum assured. Option2 drives SumAssuredLife2 in the same way.
                    If quoteCalculator.Option1 = 2 Then
                        formulaDefinition.Text = modUtils.FormatReportValue(Convert.ToDouble(2000).ToEuroStringFormat(), False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.Lifesa1.ToEuroStringFormat(), False)
                    End If
                Case "SumAssuredLife2"
                    If quoteCalculator.Option2 = 2 Then
                        formulaDefinition.Text = modUtils.FormatReportValue(Convert.ToDouble(2000).ToEuroStringFormat(), False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.Lifesa2.ToEuroStringFormat(), False)
                    End If
                Case "SumAssuredIll"
                    ' A zero illness sum assured is shown as the Nein text and not as a zero
                    ' amount.
                    If quoteCalculator.Sisa1 = 0 Then
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.Nein, False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.Sisa1.ToEuroStringFormat(), False)
                    End If

                Case "SumAssuredIll2"
                    If quoteCalculator.Sisa2 = 0 Then
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.Nein, False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.Sisa2.ToEuroStringFormat(), False)
                    End If

                Case "WOP"
                    If quoteCalculator.wopind = 1 Then
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.Ja, False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.Nein, False)
                    End If
                Case "WOP2"
                    ' The second life's WOP field is always Nein, whatever the calculator holds.
                    formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.Nein, False)

                Case "Indexation"
                    ' Both lives show the same indexation label, because the calculator has a
                    ' single index value.
                    formulaDefinition.Text = modUtils.FormatReportValue(DynamicRate(quoteCalculator.index), False)
                Case "Indexation2"
                    formulaDefinition.Text = modUtils.FormatReportValue(DynamicRate(quoteCalculator.index), False)

                Case "CommDate"
                    formulaDefinition.Text = modUtils.FormatReportDateValue(quoteCalculator.commdate, False)
                Case "PolicyTerm"
                    formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.TermFinal.ToString(), False)
                Case "Ziellaufzeit"
                    If isLifelong = True Then
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.Lebenslange, False)
                    Else
                        ' The target date is the commencement date plus TermFinal whole years. For
                        ' example, a term of 25 gives the same day and month 25 years later.
                        Dim zielDate = DateAdd(DateInterval.Year, quoteCalculator.TermFinal, quoteCalculator.commdate)
                        formulaDefinition.Text = modUtils.FormatReportDateValue(zielDate, False)
                    End If

                Case "ContractDuration"
                    If isLifelong = True Then
                        ' This field is written raw, without FormatReportValue, and a lifelong
                        ' case shows 0 in place of a term.
                        formulaDefinition.Text = (0).ToString()
                    Else
                        formulaDefinition.Text = quoteCalculator.TermFinal.ToString()
                    End If

                Case "LLCover"
                    If isLifelong = True Then
                        formulaDefinition.Text = modUtils.FormatReportValue("Y", False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue("N", False)
                    End If

                Case "PayFreqNoe"
                    formulaDefinition.Text = modUtils.FormatReportValue(ModResourceStrings.GetFrequencyText(quoteCalculator.Freq), False)
                Case "PaymentFreq1"
                    formulaDefinition.Text = modUtils.FormatReportValue(ModResourceStrings.GetFrequencyLabel(quoteCalculator.Freq), False)
                Case "PaymentFreq2"
                    ' The frequency text gets a trailing "e" appended for this second wording.
                    formulaDefinition.Text = modUtils.FormatReportValue(String.Concat(ModResourceStrings.GetFrequencyText(quoteCalculator.Freq), "e"), False)

                Case "Premium"
                    ' Unrated quotes show Outprem and rated quotes show LoadedPrem.
                    If isRated <> True Then
                        formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.Outprem.ToEuroStringFormat(), False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.LoadedPrem.ToEuroStringFormat(), False)
                    End If

                Case "Premium12"
                    ' The zero test comes first, so a premium zeroed in GetReport prints "-" even
                    ' on a rated quote. A nonzero premium on a rated quote prints NV, and
                    ' otherwise the amount is shown. Premium21 and Premium22 follow the same
                    ' order.
                    If premium12 = 0 Then
                        formulaDefinition.Text = modUtils.FormatReportValue("-", False)
                    ElseIf isRated Then
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.NV, False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(premium12.ToEuroStringFormat(), False)
                    End If
                Case "Premium21"
                    If quoteCalculator.ExtraPrem = 0 Then
                        formulaDefinition.Text = modUtils.FormatReportValue("-", False)
                    ElseIf isRated Then
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.NV, False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.ExtraPrem.ToEuroStringFormat(), False)
                    End If
                Case "Premium22"
                    If premium22 = 0 Then
                        formulaDefinition.Text = modUtils.FormatReportValue("-", False)
                    ElseIf isRated Then
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.NV, False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(premium22.ToEuroStringFormat(), False)
                    End If

                Case "ShowPremTable"
                    ' This repeats the condition GetReport used before calling Premium10, so the
                    ' table is marked OK exactly when the secondary premiums were computed.
                    If Not isLifelong And quote.Input.AgeAtCommencementLife1 + quoteCalculator.TermFinal + 10 < 100 And quote.Input.AgeAtCommencementLife2 + quoteCalculator.TermFinal + 10 < 100 Then
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.OK, False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.NOK, False)
                    End If

                Case "ShowBroker"

                    ' Switching broker printing off blanks only this flag. The broker detail
                    ' fields below are still filled.
                    If printOptions.PrintBroker Then
                        formulaDefinition.Text = modUtils.FormatReportValue(ReportStrings.Yes, False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(String.Empty, False)
                    End If

                Case "BrokerageName"
                    formulaDefinition.Text = modUtils.FormatReportValue(broker.CompanyLine1, False)

                Case "BrokerName"
                    formulaDefinition.Text = modUtils.FormatReportValue(modUtils.GetBrokerFullName(broker), False)

                Case "BrokerDescription"
                    ' It is always written empty.
                    formulaDefinition.Text = modUtils.FormatReportValue(String.Empty, False)

                Case "Address1"
                    formulaDefinition.Text = modUtils.FormatReportValue(modUtils.GetBrokerStreetAddressLine(broker), False)

                Case "Address2"
                    ' The postcode and town are joined with a single space. An empty postcode
                    ' leaves a leading space.
                    formulaDefinition.Text = modUtils.FormatReportValue(String.Concat(broker.PostCode, " ", broker.Town), False)
                Case "TelNumber"
                    formulaDefinition.Text = modUtils.FormatReportValue(broker.Telephone, False)
                Case "FaxNo"
                    formulaDefinition.Text = modUtils.FormatReportValue(broker.Telefax, False)
                Case "Email"
                    formulaDefinition.Text = modUtils.FormatReportValue(broker.Email, False)

                Case "AgencyNo"
                    ' The agency number appears only when the broker allows it. Otherwise the
                    ' field is blanked.
                    If broker.DisplayBrokAgNo Then
                        formulaDefinition.Text = modUtils.FormatReportValue(broker.BrokerAgNo, False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue(String.Empty, False)
                    End If

                Case "APP_VER"
                    formulaDefinition.Text = modUtils.FormatReportValue(modUtils.GetPrintEngineVersion(), False)

                Case "LLDB1"
                    formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.OutputLLDBFirstLifeAmount.ToEuroStringFormat(), False)

                Case "LLDB2"
                    formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.OutputLLDBSecondLifeAmount.ToEuroStringFormat(), False)

                Case "HasLLDB1"
                    ' Only a positive amount counts as present. A zero or negative amount gives
                    ' "N", and the three similar checks below work the same way.
                    If quoteCalculator.OutputLLDBFirstLifeAmount > 0 Then
                        formulaDefinition.Text = modUtils.FormatReportValue("Y", False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue("N", False)
                    End If

                Case "HasLLDB2"
                    If quoteCalculator.OutputLLDBSecondLifeAmount > 0 Then
                        formulaDefinition.Text = modUtils.FormatReportValue("Y", False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue("N", False)
                    End If

                Case "CDB1"
                    formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.OutputCDBFirstLifeAmount.ToEuroStringFormat(), False)

                Case "CDB2"
                    formulaDefinition.Text = modUtils.FormatReportValue(quoteCalculator.OutputCDBSecondLifeAmount.ToEuroStringFormat(), False)

                Case "HasCDB1"
                    If quoteCalculator.OutputCDBFirstLifeAmount > 0 Then
                        formulaDefinition.Text = modUtils.FormatReportValue("Y", False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue("N", False)
                    End If

                Case "HasCDB2"
                    If quoteCalculator.OutputCDBSecondLifeAmount > 0 Then
                        formulaDefinition.Text = modUtils.FormatReportValue("Y", False)
                    Else
                        formulaDefinition.Text = modUtils.FormatReportValue("N", False)
                    End If

                Case "LongOrShort"
                    ' This engine always reports the long layout.
                    formulaDefinition.Text = modUtils.FormatReportValue("Long", False)

                Case "PremiumEndDate"
                    ' The premium end date comes straight from the quote input and not from the
                    ' calculator.
                    formulaDefinition.Text = modUtils.FormatReportDateValue(quote.Input.PremiumPaymentEndDate, False)

            End Select
        Next

    End Sub

    ''' <summary>
    ''' An index of 0 gives the Percent0 label. Any other value, including negative ones, gives
    ''' Percent3.
    ''' </summary>
    Private Shared Function DynamicRate(ByVal dynamicRateIndex As Integer) As String
        Return If(dynamicRateIndex = 0, ReportStrings.Percent0, ReportStrings.Percent3)
    End Function

End Class
End Namespace
