' Builds a Crystal Reports document for a GNR quote printout and fills its formula fields.
' GetReport picks the main report class from the printout type and the premium type. It sets
' cost-group flags from the calculator's funds and the APM and FENTATIA shares, and binds the
' calculator's annuity and fund recordsets to the report and its subreports. FillReportFields then
' runs on the main report and, for a full printout with the PIB on, on each PIB subreport. It
' walks every formula field and sets its text from the quote, the broker, the print options, the
' calculator or the current annuity-table row. The remaining private helpers turn dates and
' frequency codes into text for those fields, and all state arrives as parameters.
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports SyraNor.Quotes.BelveRa.Resources
Imports SyraNor.Quotes.MivoTec.GNRCalcEngine
Imports SyraNor.Quotes.MivoTec.GNRCalcEngine.Structures.GNRStructures


Imports SyraNor.Quotes.QuariNia.Printing
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.ExtensionMethods


Namespace GNR
''' <summary>
''' Holds only Shared members and no fields, so each GetReport call works solely on the objects
''' passed to it and returns a newly created report document.
''' </summary>
Friend Class GNR_PrintEngine

    '============================================================================
    '<summary>
    '   This Function returns a populated report object containing the 
    '   necessary data for printing.  The code will determine, based on
    '   the content of the procided quote object which report object should
    '   be generated.
    '</summary>
    '============================================================================
    Friend Shared Function GetReport(ByVal quote As QuariNia.Products.GNR.GNR_Quote, _
                         ByVal broker As Broker, _
                         ByVal printOptions As PrintOptions, _
                         ByVal GNR_Calculator As MivoTec.GNRCalcEngine.Calculator) As ReportDocument

        'main report doc
        Dim report As ReportDocument

        'subreport docs
        Dim PIB_Report As ReportDocument
        ' FVReport is used twice. On the long regular-premium path with BI printing it first
        ' points at the BUCharges subreport. Further down it is reassigned to the FundValues
        ' subreport, which is bound on every path.
        Dim FVReport As ReportDocument

        'calculation recordsets
        Dim AnnuityTable As Recordset
        ' Both recordsets are fetched once here and then shared. AnnuityTable feeds the main
        ' report tables and every row-based field read in FillReportFields. FundTable feeds the
        ' fund subreports.
        AnnuityTable = GNR_Calculator.GetAnnuityTable
        Dim FundTable As Recordset
        FundTable = GNR_Calculator.GetFundTable

        'The PIB is not printed as of French regulations(25 feb 2014) if the Fund Growth Rate is Flat
        If quote.Input.FundGrowthRateType = QuariNia.Products.GNR.GrowthRateGroupType.Flat Then
            ' This is cleared before any report is filled. As a result, every PrintPIB field and
            ' the PIB block near the end of this method read the flag as False when the growth
            ' rate type is Flat.
            printOptions.IsPrintingPIB = False
        End If

        ' DetailsOnly picks one of two short reports by premium type and opens no PIB subreport,
        ' so PIB_Report stays Nothing on that path. Any other printout type falls through to the
        ' long reports. A premium type other than RegularPremium gets the single-premium long
        ' report.
        If printOptions.PrintoutType = QuariNia.Printing.PrintoutType.DetailsOnly Then
            ' details only

            '1 - load correct Cover Page
            If quote.Input.PremiumType = QuariNia.Products.GNR.PremiumType.RegularPremium Then
                '1a - Single Page - Short
                report = New Reports.GNR_RP_Short
            Else
                '1b - Single Page - Short
                report = New Reports.GNR_SP_Short
            End If

        ElseIf quote.Input.PremiumType = QuariNia.Products.GNR.PremiumType.RegularPremium Then
            'load report based on regular premium
            report = New Reports.GNR_RP_Long

            ' Only the long regular-premium report binds the BUCharges subreport, and only when
            ' the BI is printed.
            If printOptions.IsPrintingBI Then

                FVReport = report.OpenSubreport(SubReportNames.BUCharges)
                ' Every table of the subreport receives the same fund recordset.
                For Each tbl As CrystalDecisions.CrystalReports.Engine.Table In FVReport.Database.Tables
                    tbl.SetDataSource(FundTable)
                Next
            End If

            'open and set data for subreports

            PIB_Report = report.OpenSubreport(SubReportNames.PIB_RP)


        Else
            'load report based on single premium
            report = New Reports.GNR_SP_Long

            'open and set data for subreports
            PIB_Report = report.OpenSubreport(SubReportNames.PIB_SP)


        End If

        ' Holds six Boolean flags (indices 0 to 5), all False at the start. The loop sets indices
        ' 0 to 4 from each fund's asset class, and FillReportFields prints them as KKG1Used to
        ' KKG5Used. Several funds of one class set the same flag, and a class not listed below
        ' sets nothing.
        Dim KapKosGroup_Used(5) As Boolean
        Dim KapKosGroup_Index As Integer
        'Kapital Kosten Group used
        For KapKosGroup_Index = 0 To GNR_Calculator.Funds.Count - 1

            ' Asset classes are matched by exact text. For example, a fund whose assetClass is
            ' "Rentenfonds" sets index 1, which is printed as KKG2Used.
            Select Case GNR_Calculator.Funds(KapKosGroup_Index).assetClass
                Case "Geldmarktfonds" : KapKosGroup_Used(0) = True
                Case "Rentenfonds" : KapKosGroup_Used(1) = True
                Case "Mischfonds" : KapKosGroup_Used(2) = True
                Case "Indexfonds" : KapKosGroup_Used(3) = True
                ' Two different asset class texts share index 4, so a mix of both still sets just
                ' the one flag.
                Case "Aktienfonds", "Aktienfonds Mit Schwerpunkt Nachhaltigkeit" : KapKosGroup_Used(4) = True
            End Select
        Next
        ' The APM and FENTATIA shares both count toward cost group 3 (index 2), the same group as
        ' Mischfonds. This happens even when no listed fund has that asset class.
        If quote.Input.APMFundPercentage > 0 Then
            KapKosGroup_Used(2) = True
        End If
        If quote.Input.FENTATIAFundPercentage > 0 Then
            KapKosGroup_Used(2) = True
        End If

        Dim reportValue As String = String.Empty
        'fill main report fields
        FillReportFields(quote, broker, printOptions, GNR_Calculator, report, AnnuityTable, KapKosGroup_Used)


        'set data for subreports except the page 1 subreport
        For Each tbl As CrystalDecisions.CrystalReports.Engine.Table In report.Database.Tables
            ' The main report's own tables are bound to the annuity recordset after its fields
            ' were filled. Subreport tables are not reached through this collection and are bound
            ' separately through OpenSubreport.
            tbl.SetDataSource(AnnuityTable)

        Next

        'fill subreport fields
        FVReport = report.OpenSubreport(SubReportNames.FundValues)

        ' The FundValues subreport is bound to the fund recordset for every printout type,
        ' DetailsOnly included.
        For Each tbl As CrystalDecisions.CrystalReports.Engine.Table In FVReport.Database.Tables
            tbl.SetDataSource(FundTable)

        Next

        ' PIB pages are only filled for a full printout. For DetailsOnly, PIB_Report is not
        ' opened.
        If printOptions.PrintoutType = PrintoutType.Full Then
            If printOptions.IsPrintingPIB Then

                ' FillReportFields reads AnnuityTable.Fields on the current row. Moving back to
                ' the first row makes the PIB pages read the same row as the main report, whatever
                ' cursor position binding left behind.
                AnnuityTable.MoveFirst()

                'first page of the PIB
                FillReportFields(quote, broker, printOptions, GNR_Calculator, PIB_Report, AnnuityTable, KapKosGroup_Used)

                ' The BU page is filled only for regular premium with a BU benefit, so a
                ' single-premium quote never fills PIB_BU or PIB_WOP. Each PIB page gets the full
                ' field pass, so a field name shared with the main report receives the same value
                ' here.
                If quote.Input.PremiumType = QuariNia.Products.GNR.PremiumType.RegularPremium And quote.Input.BUBenefit.HasBenefit Then
                    'Second page if BU benifit selected in GFR 
                    Dim PIB_BU_report As ReportDocument = report.OpenSubreport(SubReportNames.PIB_BU)
                    FillReportFields(quote, broker, printOptions, GNR_Calculator, PIB_BU_report, AnnuityTable, KapKosGroup_Used)

                End If
                ' The WOP check does not depend on the BU check. A quote with both benefits gets
                ' both PIB pages filled.
                If quote.Input.PremiumType = QuariNia.Products.GNR.PremiumType.RegularPremium And quote.Input.WOPBenefit.HasBenefit Then

                    'Third page if WOP benifit selected 
                    Dim PIB_WOP_report As ReportDocument = report.OpenSubreport(SubReportNames.PIB_WOP)
                    FillReportFields(quote, broker, printOptions, GNR_Calculator, PIB_WOP_report, AnnuityTable, KapKosGroup_Used)

                End If
            End If
        End If
        ' The subreports were changed through the references OpenSubreport returned, so returning
        ' the main document carries all of them.
        Return report

    End Function


    '============================================================================
    '<summary>
    '   This Function fills tillReportFields the report fields with calculation 
    '   output and quote data from the quote entity
    '</summary>
    '============================================================================
    Private Shared Sub FillReportFields(ByVal quote As QuariNia.Products.GNR.GNR_Quote, _
                    ByVal broker As Broker, _
                    ByVal printOptions As PrintOptions, _
                    ByVal GNR_Calculator As MivoTec.GNRCalcEngine.Calculator, _
                    ByVal crystalreport As ReportDocument, _
                    ByVal AnnuityTable As Recordset, _
                    ByVal KapKosGroup_Used() As Boolean)
        ' Serves as scratch text shared by every case in one call. Each case that uses it assigns
        ' it before formatting, apart from the few branches noted below.
        Dim searchField As String = String.Empty

        ' Converts the calculator's zero-based growth index into the one-based column suffix of
        ' the annuity table. For example, an index of 2 makes MaturityValue read column
        ' "MaturityRate3". The loop below visits every formula field of the given report, and
        ' names that match no case keep their current text.
        Dim FundIndex As Integer = GNR_Calculator.GetFundGrowthIndex + 1
        '3 - data returned from the calculators would exist inside the data store
        ' 'm doing more processing than necessary here but I'm working with 
        '   a generic collection off a report with specific rules
        For Each formulaField As FormulaFieldDefinition In crystalreport.DataDefinition.FormulaFields

            'For each match, get the value from the dto and format it correctly
            '  for printing.
            Select Case formulaField.Name

                ' IllustratedAnnuityRate is assigned to a String, so it is converted to text in
                ' the current culture before formatting.
                Case "AnnuityRate"
                    searchField = GNR_Calculator.IllustratedAnnuityRate
                    formulaField.Text = FormatReportValue(searchField, False)

                    '==========================================
                    '     Print Options Tab Fields
                    '==========================================

                Case "PrintCoverPage"

                    ' PrintCoverPage, PrintPIB, PrintBI and ShowBroker share one pattern: the Yes
                    ' resource text when the option is on, and an empty string when it is off.
                    If printOptions.IsPrintingCoverPage Then
                        formulaField.Text = FormatReportValue(ReportStrings.Yes, False)
                    Else
                        formulaField.Text = FormatReportValue(String.Empty, False)
                    End If

                    'Just because a PIB page is formatted,
                    ' doesn`t mean that it will be printed
                    '   In Germany we don`t print a PIB
                Case "PrintPIB"

                    ' This reflects IsPrintingPIB after GetReport may have cleared it for a Flat
                    ' growth rate type.
                    If printOptions.IsPrintingPIB Then
                        formulaField.Text = FormatReportValue(ReportStrings.Yes, False)
                    Else
                        formulaField.Text = FormatReportValue(String.Empty, False)
                    End If


                Case "PrintBI"

                    If printOptions.IsPrintingBI Then
                        formulaField.Text = FormatReportValue(ReportStrings.Yes, False)
                    Else
                        formulaField.Text = FormatReportValue(String.Empty, False)
                    End If
                Case "EffectiveCostGrossRateLessRIY"
                    ' The number goes to text and back through FormatNumber, which rounds to two
                    ' decimals in the current culture. For example, 1.236 becomes 1.24 under an
                    ' English culture and 1,24 under a German one. The next two cases work the
                    ' same way.
                    searchField = GNR_Calculator.EffectiveCostGrossRateLessRIY.ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 2), False)
                Case "EffectiveCostRateLessRIY"
                    searchField = GNR_Calculator.EffectiveCostRateLessRIY.ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 2), False)
                Case "RIY"
                    searchField = GNR_Calculator.RIY.ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 2), False)
                Case "PostYear11_AllocationRate"
                    formulaField.Text = FormatReportValue(GNR_Calculator.GetPostYear11_AllocationRate, False)

                Case "SmokerStatus"
                    ' Prints "0" for a non-smoker and "1" for anyone else.
                    If quote.Input.LifeAssured.IsNonSmoker Then
                        searchField = "0"
                    Else
                        searchField = "1"
                    End If
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "GuaranteedAnnuity_RP_PremiumLevel"

                    ' These guaranteed amounts come from the quote's Output, while the projected
                    ' amounts below come from the calculator.
                    searchField = quote.Output.GuaranteedAnnuity_PremiumLevel.ToEuroStringFormat
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "MaturityValue_Guaranteed_PremiumLevel"
                    searchField = quote.Output.MaturityValue_Guaranteed_PremiumLevel.ToEuroStringFormat
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "MaturityValue_Projected_PremiumLevel"
                    ' The projected arrays are indexed by the zero-based growth index directly,
                    ' unlike MaturityValue, which uses the one-based FundIndex column.
                    searchField = GNR_Calculator.MaturityValue_Projected_PremiumLevel(GNR_Calculator.GetFundGrowthIndex).ToEuroStringFormat
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "ProjectedAnnuity_Level_PremiumLevel"
                    searchField = GNR_Calculator.Projected_AnnuityLevel_PremiumLevel(GNR_Calculator.GetFundGrowthIndex).ToEuroStringFormat
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "ProjectedAnnuity_Index_PremiumLevel"
                    searchField = GNR_Calculator.Projected_AnnuityIndex_PremiumLevel(GNR_Calculator.GetFundGrowthIndex).ToEuroStringFormat
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "Projected_AnnuityLevel_PremiumIndex"
                    searchField = GNR_Calculator.Projected_AnnuityLevel_PremiumIndex(GNR_Calculator.GetFundGrowthIndex).ToEuroStringFormat
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "Projected_AnnuityIndex_PremiumIndex"
                    searchField = GNR_Calculator.Projected_AnnuityIndex_PremiumIndex(GNR_Calculator.GetFundGrowthIndex).ToEuroStringFormat
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "MaturityValue"

                    ' Reads the current row of the annuity table. Which column it reads depends on
                    ' the selected growth index, as traced for FundIndex.
                    searchField = Convert.ToDouble(AnnuityTable.Fields("MaturityRate" & FundIndex).Value).ToEuroStringFormat
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "BU_SA"
                    searchField = quote.Output.BUBenefit.SumAssured.ToEuroStringFormat
                    formulaField.Text = FormatReportValue(searchField, False)
                Case "BUPreClaimIndexation"
                    ' Prints the percentage value as bare text with no percent sign. The
                    ' post-claim escalation case below does the same.
                    searchField = quote.Input.BUBenefit.PreClaimIndexation.GetPercentageValue.ToString
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "BUPostClaimEscalation"
                    searchField = quote.Input.BUBenefit.PostClaimEscalation.GetPercentageValue.ToString
                    formulaField.Text = FormatReportValue(searchField, False)
                Case "BUCoverageEndDate"
                    ' The date is formatted first by FormatReportDateValue, and that text is
                    ' passed through FormatReportValue again. The claim end date below follows the
                    ' same two steps.
                    searchField = FormatReportDateValue(quote.Input.BUEndCoverageDate, False)
                    formulaField.Text = FormatReportValue(searchField, False)


                Case "BUClaimEndDate"
                    searchField = FormatReportDateValue(quote.Input.BUClaimEndDate, False)
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "BUDeferredPeriod"
                    searchField = quote.Input.BUBenefit.DeferredPeriod.ToValueString()
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "WOPIndexation"
                    ' Appends "%" with no space. The PIB variant WOPIndexationpib prints the same
                    ' value without any sign.
                    searchField = quote.Input.WOPBenefit.IndexationRate.GetPercentageValue() & "%"
                    formulaField.Text = FormatReportValue(searchField, False)
                Case "Occupation"
                    searchField = quote.Input.LifeAssured.OccupationDetails.Occupation
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "EducationLevel"
                    ' Education and desk-work texts come from helpers on BUS.BUS_PrintEngine, so
                    ' this report uses the same wording as that print engine.
                    searchField = BUS.BUS_PrintEngine.GetEducationLevelString(quote.Input.LifeAssured.OccupationDetails.Education)
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "OfficeWorkPercent"
                    searchField = BUS.BUS_PrintEngine.GetDeskWorkAllocationString(quote.Input.LifeAssured.OccupationDetails.DeskWorkAllocation)
                    formulaField.Text = FormatReportValue(searchField, False)
                Case "FundMgmtFeePercent"
                    formulaField.Text = FormatReportValue(GNR_Calculator.FundMgmtFeePercent.ToString, False)

                Case "AnnualPremium"
                    formulaField.Text = FormatReportValue(GNR_Calculator.AnnualPremium.ToEuroStringFormat, False)

                Case "DefaultRate"
                    ' Appends " %" with a leading space, unlike WOPIndexation.
                    searchField = GNR_Calculator.GrowthRates.DefaultGrowthRate.Value & " %"
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "DefaultRateMaturityValue"
                    ' FVArrays is read at the row of the default growth rate and the column of the
                    ' number of years. For example, iNumberOfYears = 25 reads column 25. CShort
                    ' throws OverflowException if the year count does not fit in a Short.
                    searchField = GNR_Calculator.FVArrays(GNR_Calculator.GrowthRates.DefaultGrowthRateIndex, CShort(GNR_Calculator.iNumberOfYears)).ToEuroStringFormat
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "SelectedGrowthRate"
                    searchField = CStr(GNR_Calculator.Fundgrowth)
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "BidOfferSpread"
                    ' Reads element 1 of BidOfferSpread. Year6AllocationCharge and AdminFee below
                    ' also read element 1.
                    searchField = GNR_Calculator.BidOfferSpread(1).ToEuroStringFormat
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "GAF10K"
                    searchField = GNR_Calculator.GAF10K.ToEuroStringFormat
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "Total12YearBonus"
                    searchField = GNR_Calculator.Total12YearBonus.ToEuroStringFormat
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "Year6AllocationCharge"
                    searchField = GNR_Calculator.Year6AllocationCharge(1).ToEuroStringFormat
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "TotalInitalCosts"
                    searchField = GNR_Calculator.InitialCostsTotal.ToEuroStringFormat
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "ExampleFundValue"
                    searchField = GNR_Calculator.ExampleFundValue.ToEuroStringFormat

                    formulaField.Text = FormatReportValue(searchField, False)

                Case "ExampleRenewalCosts"
                    searchField = GNR_Calculator.ExampleRenewalCosts.ToEuroStringFormat
                    formulaField.Text = FormatReportValue(searchField, False)


                Case "ExampleYear"
                    searchField = GNR_Calculator.ExampleYear
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "OutputRegularSOP"
                    ' Reads OutputRegularSOP at the final year. SumofPremiums reads the same
                    ' element but rounds it to whole euros and appends " Euro".
                    searchField = GNR_Calculator.OutputRegularSOP(CShort(GNR_Calculator.iNumberOfYears)).ToEuroStringFormat
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "AdminFee"
                    searchField = GNR_Calculator.AdminFee(1).ToEuroStringFormat
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "FENTATIAFundPercentage"
                    ' Takes the FENTATIA share from the calculator, while FENTATIAPerc takes it
                    ' from the quote input.
                    searchField = Trim(CStr(GNR_Calculator.FENTATIA_Percentage))
                    formulaField.Text = FormatReportValue(searchField, False)

                    '==========================================
                    '   Report Options Tab Fields
                    '==========================================

                Case "ReportLayout"
                    formulaField.Text = FormatReportValue(printOptions.ReportLayout.ToString, False)

                Case "ReportOption"
                    ' CInt turns the offer into its underlying number, so the report receives the
                    ' numeric value rather than the enum name.
                    formulaField.Text = FormatReportValue(Convert.ToString(CInt(quote.Input.CalculationOffer)), False)

                Case "ClientName"
                    formulaField.Text = FormatReportValue(GetClientFullName(quote.Input.PolicyOwner), False)

                Case "InsuredName"
                    formulaField.Text = FormatReportValue(GetClientFullName(quote.Input.LifeAssured), False)

                Case "COBE"
                    ' A non-empty override takes priority. A null or empty override falls back to
                    ' the calculator's GetCobe value.
                    If String.IsNullOrEmpty(printOptions.CobeLabelOverride) Then
                        formulaField.Text = FormatReportValue(GNR_Calculator.GetCobe(), False)
                    Else
                        formulaField.Text = FormatReportValue(printOptions.CobeLabelOverride, False)
                    End If

                Case "Gender"
                    ' Any sexind other than 0 prints the Female text.
                    If GNR_Calculator.sexind = 0 Then '0=m, 1=f
                        formulaField.Text = FormatReportValue(ReportStrings.Male, False)
                    Else
                        formulaField.Text = FormatReportValue(ReportStrings.Female, False)
                    End If

                Case "DOB"
                    ' Without a date of birth, the NotSpecified resource text is printed instead
                    ' of a date.
                    If quote.Input.LifeAssured.DateOfBirth.HasValue Then
                        formulaField.Text = FormatReportDateValue(quote.Input.LifeAssured.DateOfBirth.Value, False)
                    Else
                        formulaField.Text = FormatReportValue(ReportStrings.NotSpecified, False)
                    End If


                Case "EntryAge"
                    formulaField.Text = FormatReportValue(quote.Input.AgeAtCommencement.ToString, False)

                Case "CommDate"
                    ' The commencement date comes from the calculator's DateStart, not from the
                    ' quote's PolicyStartDate.
                    formulaField.Text = FormatReportDateValue(GNR_Calculator.DateStart, False)

                Case "MaturityAge"
                    ' Applies only to an age-based quote (AgeOrTerm = 0) with a known date of
                    ' birth. The retirement-age birthday is computed first, and then its day is
                    ' replaced by the start day. If the birth day is later in the month than the
                    ' start day, the result moves to the following month.
                    If GNR_Calculator.AgeOrTerm = 0 And quote.Input.LifeAssured.DateOfBirth.HasValue Then
                        searchField = CStr(CType(quote.Input.LifeAssured.DateOfBirth, Date).AddYears(GNR_Calculator.AgeAtRetirement))
                        ' This flag is always True, so each test below reduces to its own
                        ' comparison of the birth day with the start day.
                        Dim isBirthDayIsFirst As Boolean = True 'format the year assuming birth day as first day of the month
                        ' Covers a birth day on or before the start day in the month. In that case
                        ' RepairDate gets the start day with the birthday's month and year
                        ' unchanged.
                        If isBirthDayIsFirst = (quote.Input.LifeAssured.DateOfBirth.Value.Day = CDate(GNR_Calculator.DateStart).Day) Then
                            searchField = RepairDate(CDate(GNR_Calculator.DateStart).Day, CDate(searchField).Month, CDate(searchField).Year)
                        Else
                            If isBirthDayIsFirst = (quote.Input.LifeAssured.DateOfBirth.Value.Day < CDate(GNR_Calculator.DateStart).Day) Then
                                searchField = RepairDate(CDate(GNR_Calculator.DateStart).Day, CDate(searchField).Month, CDate(searchField).Year)

                            Else
                                ' Covers a birth day after the start day. The month is advanced by
                                ' one, and a December result becomes month 1 of the next year. For
                                ' example, a birthday on day 20 in December with a start day of 1
                                ' goes to RepairDate(1, 1, year + 1).
                                If isBirthDayIsFirst = (quote.Input.LifeAssured.DateOfBirth.Value.Day > CDate(GNR_Calculator.DateStart).Day) Then
                                    If CDate(searchField).Month < 12 Then
                                        searchField = RepairDate(CDate(GNR_Calculator.DateStart).Day, CDate(searchField).Month + 1, CDate(searchField).Year)
                                    Else
                                        searchField = RepairDate(CDate(GNR_Calculator.DateStart).Day, Convert.ToInt32("01"), CDate(searchField).Year + 1)
                                    End If

                                End If
                            End If
                        End If
                    Else
                        ' Used for a term-based quote, or when the date of birth is missing. The
                        ' date is DateStart plus iNumberOfYears whole years, turned into text and
                        ' then formatted below.
                        searchField = CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Year, GNR_Calculator.iNumberOfYears, CDate(GNR_Calculator.DateStart)))
                    End If
                    formulaField.Text = FormatReportDateValue(searchField, False)

                Case "Indexation"
                    searchField = Trim(CStr(GNR_Calculator.Dynamic)) & "%"
                    ' Dynamic is trimmed and suffixed with "%", then compared with the Percent0
                    ' resource text. A match prints the Keine resource instead of the percentage.
                    If searchField = ReportStrings.Percent0 Then
                        formulaField.Text = FormatReportValue(ReportStrings.Keine, False)
                    Else
                        formulaField.Text = FormatReportValue(searchField, False)
                    End If

                Case "Premium"
                    If quote.Input.PremiumType = QuariNia.Products.GNR.PremiumType.SinglePremium Then
                        formulaField.Text = FormatReportValue(String.Empty, False)
                    Else
                        ' GetFrequencyID maps the calculator's frequency code to the index that
                        ' GetFrequencyText expects. For example, a code of 4 maps to index 1.
                        formulaField.Text = FormatReportValue(ModResourceStrings.GetFrequencyText(GetFrequencyID(GNR_Calculator.Freq)), False)
                    End If
                    '----------------------------------------------------------------------------
                Case "GrossPrem"
                    formulaField.Text = FormatReportValue(GNR_Calculator.RegularPremium.ToEuroStringFormat, False)
                Case "SinglePrem"
                    ' CInt rounds the single premium to a whole number, with halves going to the
                    ' even number, before euro formatting. GrossPrem keeps its decimals.
                    formulaField.Text = FormatReportValue(CInt(GNR_Calculator.SinglePremium).ToEuroStringFormat, False)

                Case "ShowBroker"
                    If printOptions.PrintBroker Then
                        formulaField.Text = FormatReportValue(ReportStrings.Yes, False)
                    Else
                        formulaField.Text = FormatReportValue(String.Empty, False)
                    End If

                Case "BrokerageName"
                    formulaField.Text = FormatReportValue(broker.CompanyLine1, False)

                Case "BrokerName"

                    formulaField.Text = FormatReportValue(GetBrokerFullName(broker), False)

                Case "BrokerDescription"
                    ' Always printed as an empty string.
                    formulaField.Text = FormatReportValue(String.Empty, False)

                Case "Address1"
                    formulaField.Text = FormatReportValue(GetBrokerStreetAddressLine(broker), False)

                Case "Address2"
                    ' Joins postcode and town with one space between them.
                    formulaField.Text = FormatReportValue(broker.PostCode & " " & broker.Town, False)

                Case "TelNumber"
                    formulaField.Text = FormatReportValue(broker.Telephone, False)

                Case "FaxNo"
                    formulaField.Text = FormatReportValue(broker.Telefax, False)

                Case "Email"
                    formulaField.Text = FormatReportValue(broker.Email, False)

                Case "APP_VER"

                    formulaField.Text = FormatReportValue(BelveRa.modUtils.GetPrintEngineVersion, False)
                Case "Beitragszahlungsdauer"
                    ' This text goes straight into the field without FormatReportValue.
                    ' PremiumPaymentTerm, BUCoveragePeriod and WOPPaymentTerm are set the same
                    ' way.
                    formulaField.Text = GetPremiumPaymentPeriodText(quote)
                Case "OutWOP"
                    ' IIf evaluates both FormatReportValue calls and returns an Object, which is
                    ' then assigned to Text.
                    formulaField.Text = IIf(GNR_Calculator.OutputWOP = True, FormatReportValue(ReportStrings.Ja, False), FormatReportValue(ReportStrings.Nein, False))

                Case "SP"
                    ' SP and RP act as a pair of flags: the Yes resource text for the matching
                    ' premium type, and an empty string otherwise.
                    If quote.Input.PremiumType = QuariNia.Products.GNR.PremiumType.SinglePremium Then
                        formulaField.Text = FormatReportValue(ReportStrings.Yes, False)
                    Else
                        formulaField.Text = FormatReportValue(String.Empty, False)
                    End If

                Case "RP"
                    If quote.Input.PremiumType = QuariNia.Products.GNR.PremiumType.RegularPremium Then
                        formulaField.Text = FormatReportValue(ReportStrings.Yes, False)
                    Else
                        formulaField.Text = FormatReportValue(String.Empty, False)
                    End If

                Case "GuaranteedPeriod"
                    searchField = CStr(GNR_Calculator.GuaranteedPeriod)
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "APMPerc"
                    ' The APM and fund percentages come from the quote input, not from the
                    ' calculator.
                    formulaField.Text = FormatReportValue(quote.Input.APMFundPercentage.ToString, False)

                Case "SngFPerc"
                    formulaField.Text = FormatReportValue(quote.Input.Funds.Percentage().ToString, False)

                Case "FundCount"
                    ' Counts the same calculator fund list that feeds the Fund1 to Fund10 rows
                    ' after the main Select.
                    searchField = GNR_Calculator.Funds.Count().ToString
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "IsGrossNet"
                    ' FundGrowthGroup 5 prints "N", and every other group prints "G".
                    If quote.Input.FundGrowthGroup = 5 Then
                        formulaField.Text = FormatReportValue("N", False)
                    Else
                        formulaField.Text = FormatReportValue("G", False)
                    End If

                Case "PolicyTerm"

                    formulaField.Text = FormatReportValue(quote.Input.PolicyTerm.ToString, False)

                Case "ProductName"

                    ' The product name is a fixed literal and does not depend on the quote.
                    formulaField.Text = FormatReportValue("GENERATION basic plus", False)

                Case "FENTATIAPerc"
                    formulaField.Text = FormatReportValue(quote.Input.FENTATIAFundPercentage.ToString, False)

                Case "CRK"
                    ' Prints the fifth character of the CRK category's text. Substring throws
                    ' ArgumentOutOfRangeException if that text is shorter than five characters.
                    formulaField.Text = FormatReportValue(quote.Input.CRKCategory.ToString.Substring(4, 1), False)

                Case "CRKTermtxt"

                    searchField = ""

                    ' Buckets the policy term. For example, a term of 25 falls in 21 To 30 and
                    ' prints "30", and a term of 35 prints "40". A term below 1 matches no case
                    ' and prints the empty string set just above.
                    Select Case quote.Input.PolicyTerm
                        Case 1 To 12
                            searchField = "12"
                        Case 13 To 20
                            searchField = "20"
                        Case 21 To 30
                            searchField = "30"
                        Case Is > 30
                            searchField = "40"
                    End Select

                    formulaField.Text = FormatReportValue(searchField, False)

                Case "MonthlyPremium"
                    If quote.Input.PremiumType = QuariNia.Products.GNR.PremiumType.SinglePremium Then
                        formulaField.Text = FormatReportValue(String.Empty, False)
                    Else
                        ' Converts the regular premium to a monthly amount from the payment count
                        ' per year. Code 12 is used as it is, 4 is divided by 3, 2 by 6 and 1 by
                        ' 12. For example, a quarterly 300 gives 100.
                        Select Case GNR_Calculator.Freq
                            Case 12
                                searchField = GNR_Calculator.RegularPremium.ToString

                            Case 4
                                searchField = (GNR_Calculator.RegularPremium / 3).ToString
                            Case 2
                                searchField = (GNR_Calculator.RegularPremium / 6).ToString
                            Case 1
                                searchField = (GNR_Calculator.RegularPremium / 12).ToString

                        End Select
                        formulaField.Text = FormatReportValue(searchField, False)
                    End If
                Case "MaxPremium"
                    ' The maximum premium is a fixed literal.
                    formulaField.Text = FormatReportValue("50000", False)
                Case "MinPremium"
                    ' For regular premium the minimum depends on the benefits. No benefits gives
                    ' "50,00", WOP without BU gives "75,00", and any BU benefit gives "100,00".
                    ' The text is pre-formatted with a comma as the decimal mark.
                    If quote.Input.PremiumType = QuariNia.Products.GNR.PremiumType.RegularPremium Then
                        If Not quote.Input.HasBenefits Then
                            searchField = "50,00"
                        ElseIf quote.Input.WOPBenefit.HasBenefit And Not quote.Input.BUBenefit.HasBenefit Then
                            searchField = "75,00"
                        ElseIf quote.Input.BUBenefit.HasBenefit Then
                            searchField = "100,00"
                        End If
                    Else
                        ' For a single premium below 7000 the lower minimum is printed. At 7000 or
                        ' above, the higher literal is printed instead.
                        If quote.Input.SinglePremium < 7000 Then
                            searchField = "1.000,00"
                        Else
                            searchField = "7.000,00"
                        End If
                    End If
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "GrowthRate1"
                    ' Takes the column's text, drops its last character, then pads it. A
                    ' one-character remainder gets ",00 %" and anything longer gets "0 %". For
                    ' example, "40" becomes "4,00 %" and "2,50" becomes "2,50 %".
                    searchField = AnnuityTable.Fields("GrowthRate1").Value.ToString
                    searchField = searchField.Substring(0, Len(searchField) - 1)

                    If searchField.Length = 1 Then
                        searchField += ",00 %"
                    Else
                        searchField += "0 %"
                    End If
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "GrowthRate2"
                    ' Uses the same trimming and padding as GrowthRate1, applied to column
                    ' GrowthRate2. GrowthRate3 and GrowthRate4 below follow the same steps.
                    searchField = AnnuityTable.Fields("GrowthRate2").Value.ToString
                    searchField = searchField.Substring(0, Len(searchField) - 1)
                    If searchField.Length = 1 Then
                        searchField += ",00 %"
                    Else
                        searchField += "0 %"
                    End If
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "GrowthRate3"
                    searchField = AnnuityTable.Fields("GrowthRate3").Value.ToString
                    searchField = searchField.Substring(0, Len(searchField) - 1)
                    If searchField.Length = 1 Then
                        searchField += ",00 %"
                    Else
                        searchField += "0 %"
                    End If
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "GrowthRate4"
                    searchField = AnnuityTable.Fields("GrowthRate4").Value.ToString
                    searchField = searchField.Substring(0, Len(searchField) - 1)
                    If searchField.Length = 1 Then
                        searchField += ",00 %"
                    Else
                        searchField += "0 %"
                    End If

                    formulaField.Text = FormatReportValue(searchField, False)

                Case "ProjectedMaturityVal1"
                    ' Math.Round rounds to a whole number, with halves going to the even number.
                    ' FormatNumber with 0 decimals then adds culture grouping, and " Euro" is
                    ' appended. Columns 1 to 4 are read from the current annuity row.
                    searchField = Math.Round(Convert.ToDouble(AnnuityTable.Fields("MaturityRate1").Value)).ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 0) & " Euro", False)

                Case "ProjectedMaturityVal2"
                    searchField = Math.Round(Convert.ToDouble(AnnuityTable.Fields("MaturityRate2").Value)).ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 0) & " Euro", False)

                Case "ProjectedMaturityVal3"
                    searchField = Math.Round(Convert.ToDouble(AnnuityTable.Fields("MaturityRate3").Value)).ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 0) & " Euro", False)

                Case "ProjectedMaturityVal4"
                    searchField = Math.Round(Convert.ToDouble(AnnuityTable.Fields("MaturityRate4").Value)).ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 0) & " Euro", False)

                Case "ProjectedAnnuityVal1"

                    ' Slots 0 to 3 of the premium-indexed projections feed ProjectedAnnuityVal1 to
                    ' 4. The level array is used for a Level annuity and the indexed array for any
                    ' other annuity type.
                    If quote.Input.AnnuityType = QuariNia.Products.GNR.AnnuityType.Level Then
                        searchField = Math.Round(GNR_Calculator.Projected_AnnuityLevel_PremiumIndex(0)).ToString
                    Else
                        searchField = Math.Round(GNR_Calculator.Projected_AnnuityIndex_PremiumIndex(0)).ToString
                    End If
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 0) & " Euro", False)

                Case "ProjectedAnnuityVal2"
                    If quote.Input.AnnuityType = QuariNia.Products.GNR.AnnuityType.Level Then
                        searchField = Math.Round(GNR_Calculator.Projected_AnnuityLevel_PremiumIndex(1)).ToString
                    Else
                        searchField = Math.Round(GNR_Calculator.Projected_AnnuityIndex_PremiumIndex(1)).ToString
                    End If
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 0) & " Euro", False)

                Case "ProjectedAnnuityVal3"

                    If quote.Input.AnnuityType = QuariNia.Products.GNR.AnnuityType.Level Then
                        searchField = Math.Round(GNR_Calculator.Projected_AnnuityLevel_PremiumIndex(2)).ToString
                    Else
                        searchField = Math.Round(GNR_Calculator.Projected_AnnuityIndex_PremiumIndex(2)).ToString
                    End If
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 0) & " Euro", False)

                Case "ProjectedAnnuityVal4"
                    If quote.Input.AnnuityType = QuariNia.Products.GNR.AnnuityType.Level Then
                        searchField = Math.Round(GNR_Calculator.Projected_AnnuityLevel_PremiumIndex(3)).ToString
                    Else
                        searchField = Math.Round(GNR_Calculator.Projected_AnnuityIndex_PremiumIndex(3)).ToString
                    End If
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 0) & " Euro", False)

                Case "AnnuityType"

                    ' Indexed annuities print "D" and every other type prints "T".
                    If quote.Input.AnnuityType = QuariNia.Products.GNR.AnnuityType.Indexed Then
                        formulaField.Text = FormatReportValue("D", False)
                    Else
                        formulaField.Text = FormatReportValue("T", False)
                    End If

                    '====================================
                    '   PIB
                    '====================================

                Case "Name"
                    ' Joins first name and surname with one space, without going through
                    ' GetClientFullName.
                    searchField = quote.Input.LifeAssured.FirstName & " " & quote.Input.LifeAssured.Surname
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "DOBpib"
                    searchField = quote.Input.LifeAssured.DateOfBirth.ToString
                    ' Keeps the first 10 characters of the date's text. This needs a date of birth
                    ' whose text is at least 10 characters long, or Substring throws.
                    formulaField.Text = FormatReportValue(searchField.Substring(0, 10), False)


                Case "PremFreqAbbrev"
                    searchField = quote.Input.LifeAssured.DateOfBirth.ToString
                    ' Maps the frequency code to a short German label: 12 to "mtl.", 4 to "vj.", 2
                    ' to "halbj." and 1 to "jährl.".
                    Select Case GNR_Calculator.Freq
                        Case 12
                            searchField = "mtl."
                        Case 4
                            searchField = "vj."
                        Case 2
                            searchField = "halbj."
                        Case 1
                            searchField = "jährl."
                    End Select
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "RegPremLessChargesAmt"
                    ' The PIB amounts are formatted with FormatNumber and a trailing " Euro"
                    ' rather than ToEuroStringFormat.
                    searchField = GNR_Calculator.RegularPremiumLessBenefitsCharge.ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 2) & " Euro", False)

                Case "RegPremAmt"
                    searchField = GNR_Calculator.RegularPremium.ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 2) & " Euro", False)

                Case "SinglePremAmt"
                    searchField = GNR_Calculator.SinglePremium.ToString
                    ' The single premium shows no decimals, while RegPremAmt above shows two.
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 0) & " Euro", False)

                Case "PremiumPaidBy"
                    ' Maps the payment modes Pa, Fs and FsBu to "0", "1" and "2".
                    If quote.Input.spPaymentMode.HasValue Then
                        Select Case quote.Input.spPaymentMode.Value
                            Case QuariNia.Products.GNR.sp_PaymentMode.Pa
                                searchField = "0"
                            Case QuariNia.Products.GNR.sp_PaymentMode.Fs
                                searchField = "1"
                            Case QuariNia.Products.GNR.sp_PaymentMode.FsBu
                                searchField = "2"
                        End Select

                    End If
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "RetireDate"
                    ' Uses the same day and month adjustment as MaturityAge. It starts from
                    ' DateOfBirth.Value.AddYears, and the term branch below also matches
                    ' MaturityAge.
                    If GNR_Calculator.AgeOrTerm = 0 And quote.Input.LifeAssured.DateOfBirth.HasValue Then
                        searchField = quote.Input.LifeAssured.DateOfBirth.Value.AddYears(GNR_Calculator.AgeAtRetirement).ToString
                        Dim isBirthDayIsFirst As Boolean = True 'format the year assuming birth day as first day of the month
                        If isBirthDayIsFirst = (quote.Input.LifeAssured.DateOfBirth.Value.Day = CDate(GNR_Calculator.DateStart).Day) Then
                            searchField = RepairDate(CDate(GNR_Calculator.DateStart).Day, CDate(searchField).Month, CDate(searchField).Year)
                        Else
                            If isBirthDayIsFirst = (quote.Input.LifeAssured.DateOfBirth.Value.Day < CDate(GNR_Calculator.DateStart).Day) Then
                                searchField = RepairDate(CDate(GNR_Calculator.DateStart).Day, CDate(searchField).Month, CDate(searchField).Year)

                            Else
                                If isBirthDayIsFirst = (quote.Input.LifeAssured.DateOfBirth.Value.Day > CDate(GNR_Calculator.DateStart).Day) Then
                                    If CDate(searchField).Month < 12 Then
                                        searchField = RepairDate(CDate(GNR_Calculator.DateStart).Day, CDate(searchField).Month + 1, CDate(searchField).Year)
                                    Else
                                        searchField = RepairDate(CDate(GNR_Calculator.DateStart).Day, Convert.ToInt32("01"), CDate(searchField).Year + 1)
                                    End If

                                End If
                            End If
                        End If
                    Else
                        searchField = CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Year, GNR_Calculator.iNumberOfYears, CDate(GNR_Calculator.DateStart)))
                    End If
                    formulaField.Text = FormatReportDateValue(searchField, False)
                Case "PremiumPaymentTerm"
                    ' Shares GetPremiumPaymentPeriodText with the Beitragszahlungsdauer field, so
                    ' both print the same text.
                    formulaField.Text = GetPremiumPaymentPeriodText(quote)
                Case "EarliestRetireDate"
                    ' The quote's date goes through CStr first, and FormatReportDateValue receives
                    ' that text.
                    searchField = CStr(quote.Input.EarliestRetirementDate)
                    formulaField.Text = FormatReportDateValue(searchField, False)

                Case "LatestRetireDate"
                    searchField = CStr(quote.Input.MaxRetirementDate)
                    formulaField.Text = FormatReportDateValue(searchField, False)

                Case "SumofPremiums"
                    ' Convert.ToInt32 rounds the final-year premium sum to whole euros, with
                    ' halves going to the even number, before FormatNumber adds grouping.
                    searchField = Convert.ToInt32(GNR_Calculator.OutputRegularSOP(CShort(GNR_Calculator.iNumberOfYears))).ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 0) & " Euro", False)

                Case "SumofPremiumsLessCharges"
                    ' Rounds in the same way as SumofPremiums, applied to the premium sum net of
                    ' benefit charges.
                    searchField = CStr(Convert.ToInt32(GNR_Calculator.SOPlessBenefitCharges))
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 0) & " Euro", False)

                Case "GuarMonthlyVal"
                    ' The text test is true only for a FENTATIA share of zero. In that case no
                    ' guaranteed monthly value is read from the calculator.
                    If quote.Input.FENTATIAFundPercentage.ToString = "0" Then
                        searchField = "k.A.*"
                        formulaField.Text = FormatReportValue(searchField, False)
                    Else
                        ' Read only when the FENTATIA share's text is anything other than "0".
                        searchField = GNR_Calculator.Guaranteed_FENTATIA_MonthlyValue.ToString
                        formulaField.Text = FormatReportValue(FormatNumber(searchField, 2) & " Euro", False)
                    End If

                Case "GuarMaturityVal"
                    ' With no FENTATIA share, a fixed zero amount is printed instead of reading
                    ' FundRateFENTATIAGuar.
                    If quote.Input.FENTATIAFundPercentage.ToString = "0" Then
                        searchField = "0,00 Euro"
                        formulaField.Text = FormatReportValue(searchField, False)
                    Else
                        ' Reads only slot 0 of the guaranteed FENTATIA values. Slots 0 to 4 are
                        ' printed separately in the FENTATIA block at the end of the loop.
                        searchField = GNR_Calculator.FundRateFENTATIAGuar(0).ToString
                        formulaField.Text = FormatReportValue(FormatNumber(searchField, 2) & " Euro", False)
                    End If

                Case "GAF0Per10k"
                    searchField = GNR_Calculator.GAF0Per10K.ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 2) & " Euro", False)

                Case "EffCosGroRteLsRIY"
                    searchField = GNR_Calculator.EffectiveCostGrossRateLessRIY.ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 2), False)

                Case "GrossGrowthRatePIB"
                    ' The gross rate is printed as its plain ToString text, with no FormatNumber
                    ' rounding.
                    searchField = GNR_Calculator.EffectiveCostGrossRate.ToString
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "TotalInitalCostsPIB"
                    searchField = GNR_Calculator.InitialCostsTotal.ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 2) & " Euro", False)
                Case "InitCst5"
                    ' The initial-cost and renewal-cost ratios below all use two-decimal
                    ' FormatNumber output with no unit appended.
                    searchField = GNR_Calculator.MaxInitailCostOverPremium1to5.ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 2), False)
                Case "InitCst10"
                    searchField = GNR_Calculator.MaxInitailCostOverPremium6on.ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 2), False)

                Case "TotRenCstsyr1"
                    ' Reads element 1 of TotalRenewalCosts.
                    searchField = GNR_Calculator.TotalRenewalCosts(1).ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 2), False)
                Case "MaxRen10"
                    searchField = GNR_Calculator.MaxRenewalCostOverPremuium1to10.ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 2), False)
                Case "MaxRen11"
                    searchField = GNR_Calculator.MaxRenewalCostOverPremuium11on.ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 2), False)

                Case "TICIPR"
                    searchField = GNR_Calculator.TotalInitailCoststoInvestedPremiumRatio.ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 2), False)
                Case "FMCmin"
                    ' The fund management charge range is a pair of fixed literals.
                    formulaField.Text = FormatReportValue("1,00", False)
                Case "FMCmax"
                    formulaField.Text = FormatReportValue("2,45", False)
                Case "KKG1Used"
                    ' Boolean.ToString gives "True" or "False", and that text is what the KKG
                    ' fields receive.
                    formulaField.Text = FormatReportValue(KapKosGroup_Used(0).ToString, False)
                Case "KKG2Used"
                    formulaField.Text = FormatReportValue(KapKosGroup_Used(1).ToString, False)
                Case "KKG3Used"
                    formulaField.Text = FormatReportValue(KapKosGroup_Used(2).ToString, False)
                Case "KKG4Used"
                    formulaField.Text = FormatReportValue(KapKosGroup_Used(3).ToString, False)
                Case "KKG5Used"
                    formulaField.Text = FormatReportValue(KapKosGroup_Used(4).ToString, False)
                Case "MaxMonthlyAdminFee"
                    ' The yearly maximum is divided by 12. For example, 60 gives 5 and is printed
                    ' with two decimals.
                    searchField = (GNR_Calculator.MaxAdminFee / 12).ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 2), False)

                Case "RatedTxt"
                    ' Maps each offer option to a bracketed tag: Standard to "[E]", Classics to
                    ' "[E1]", Premium to "[E2]" and Choice to "[E3]".
                    Select Case quote.Input.CalculationOffer
                        Case QuariNia.Products.GNR.OfferOptions.Standard : searchField = "[E]"
                        Case QuariNia.Products.GNR.OfferOptions.Classics : searchField = "[E1]"
                        Case QuariNia.Products.GNR.OfferOptions.Premium : searchField = "[E2]"
                        Case QuariNia.Products.GNR.OfferOptions.Choice : searchField = "[E3]"
                    End Select
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "BenefitsCharge"
                    ' Reads slot 0 of the benefit charge by year, with two decimals.
                    searchField = GNR_Calculator.Total_Benefit_Charge_byYear(0).ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 2), False)

                Case "TotalBenefitCharge"
                    ' The benefit, BU and WOP totals are rounded to whole numbers by
                    ' Convert.ToInt32 and printed without a unit.
                    searchField = Convert.ToInt32(GNR_Calculator.TotalBenefitscharge).ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 0), False)

                Case "TotalBUCharges"
                    searchField = Convert.ToInt32(GNR_Calculator.TotalBUcharges).ToString

                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 0), False)

                Case "WOPIndexationpib"
                    ' The percentage value goes into a String through implicit conversion, with no
                    ' sign added.
                    searchField = quote.Input.WOPBenefit.IndexationRate.GetPercentageValue()
                    formulaField.Text = FormatReportValue(searchField, False)


                Case "BUCoveragePeriod"
                    ' Uses the BU coverage end date, not the premium payment end date, as the end
                    ' of the period.
                    formulaField.Text = GetBUPaymentPeriodText(quote)

                Case "BU_SApib"
                    searchField = quote.Output.BUBenefit.SumAssured.ToEuroStringFormat
                    ' Drops the last two characters of the euro-formatted BU sum assured, unlike
                    ' BU_SA, which prints the full text.
                    searchField = searchField.Substring(0, Len(searchField) - 2)
                    formulaField.Text = FormatReportValue(searchField, False)

                Case "WopCharge"
                    ' Reads slot 0 of the WOP charge by year and rounds it to a whole number.
                    searchField = Convert.ToInt32(GNR_Calculator.WOP_Charge_ByYear(0)).ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 0), False)

                Case "TotalWOPCharges"
                    searchField = Convert.ToInt32(GNR_Calculator.TotalWOPcharges).ToString
                    formulaField.Text = FormatReportValue(FormatNumber(searchField, 0), False)

                Case "WopEndDate"
                    ' Uses the same CStr-then-format steps as EarliestRetireDate.
                    searchField = CStr(quote.Input.WopEndDate)
                    formulaField.Text = FormatReportDateValue(searchField, False)

                Case "WOPPaymentTerm"
                    ' Passes the WOP end date and the policy start date into the shared
                    ' period-text builder. PolicyStartDate must have a value.
                    formulaField.Text = GetWOPPremiumPaymentPeriodText(quote.Input.WopEndDate, quote.Input.PolicyStartDate.Value)

            End Select
            'construct printing of fundnames and fundpercentages
            If GNR_Calculator.Funds.Count > 0 Then

                ' The fund rows run after the main Select and each is guarded by the fund count,
                ' so an index is read only if it exists. With three funds, the Fund4 to Fund10
                ' fields keep whatever text the report already has.
                Select Case formulaField.Name
                    Case "Fund1name"
                        searchField = GNR_Calculator.Funds(0).name
                        formulaField.Text = FormatReportValue(searchField, False)
                    Case "Fund1perc"
                        ' AllottedPercentage is joined with " %" and then formatted.
                        searchField = GNR_Calculator.Funds(0).AllottedPercentage
                        formulaField.Text = FormatReportValue(searchField & " %", False)
                End Select
            End If
            If GNR_Calculator.Funds.Count > 1 Then

                Select Case formulaField.Name
                    Case "Fund2name"
                        searchField = GNR_Calculator.Funds(1).name
                        formulaField.Text = FormatReportValue(searchField, False)
                    Case "Fund2perc"
                        searchField = GNR_Calculator.Funds(1).AllottedPercentage
                        formulaField.Text = FormatReportValue(searchField & " %", False)
                End Select
            End If

            If GNR_Calculator.Funds.Count > 2 Then

                Select Case formulaField.Name
                    Case "Fund3name"
                        searchField = GNR_Calculator.Funds(2).name
                        formulaField.Text = FormatReportValue(searchField, False)
                    Case "Fund3perc"
                        searchField = GNR_Calculator.Funds(2).AllottedPercentage
                        formulaField.Text = FormatReportValue(searchField & " %", False)
                End Select
            End If

            If GNR_Calculator.Funds.Count > 3 Then

                Select Case formulaField.Name
                    Case "Fund4name"
                        searchField = GNR_Calculator.Funds(3).name
                        formulaField.Text = FormatReportValue(searchField, False)
                    Case "Fund4perc"
                        searchField = GNR_Calculator.Funds(3).AllottedPercentage
                        formulaField.Text = FormatReportValue(searchField & " %", False)
                End Select
            End If

            If GNR_Calculator.Funds.Count > 4 Then

                Select Case formulaField.Name
                    Case "Fund5name"
                        searchField = GNR_Calculator.Funds(4).name
                        formulaField.Text = FormatReportValue(searchField, False)
                    Case "Fund5perc"
                        searchField = GNR_Calculator.Funds(4).AllottedPercentage
                        formulaField.Text = FormatReportValue(searchField & " %", False)
                End Select
            End If

            If GNR_Calculator.Funds.Count > 5 Then

                Select Case formulaField.Name
                    Case "Fund6name"
                        searchField = GNR_Calculator.Funds(5).name
                        formulaField.Text = FormatReportValue(searchField, False)
                    Case "Fund6perc"
                        searchField = GNR_Calculator.Funds(5).AllottedPercentage
                        formulaField.Text = FormatReportValue(searchField & " %", False)
                End Select
            End If

            If GNR_Calculator.Funds.Count > 6 Then

                Select Case formulaField.Name
                    Case "Fund7name"
                        searchField = GNR_Calculator.Funds(6).name
                        formulaField.Text = FormatReportValue(searchField, False)
                    Case "Fund7perc"
                        searchField = GNR_Calculator.Funds(6).AllottedPercentage
                        formulaField.Text = FormatReportValue(searchField & " %", False)
                End Select
            End If

            If GNR_Calculator.Funds.Count > 7 Then

                Select Case formulaField.Name
                    Case "Fund8name"
                        searchField = GNR_Calculator.Funds(7).name
                        formulaField.Text = FormatReportValue(searchField, False)
                    Case "Fund8perc"
                        searchField = GNR_Calculator.Funds(7).AllottedPercentage
                        formulaField.Text = FormatReportValue(searchField & " %", False)
                End Select
            End If

            If GNR_Calculator.Funds.Count > 8 Then

                Select Case formulaField.Name
                    Case "Fund9name"
                        searchField = GNR_Calculator.Funds(8).name
                        formulaField.Text = FormatReportValue(searchField, False)
                    Case "Fund9perc"
                        searchField = GNR_Calculator.Funds(8).AllottedPercentage
                        formulaField.Text = FormatReportValue(searchField & " %", False)
                End Select
            End If

            If GNR_Calculator.Funds.Count > 9 Then

                Select Case formulaField.Name
                    Case "Fund10name"
                        ' The tenth fund is the last one printed. Any funds beyond ten in the list
                        ' get no fields.
                        searchField = GNR_Calculator.Funds(9).name
                        formulaField.Text = FormatReportValue(searchField, False)
                    Case "Fund10perc"
                        searchField = GNR_Calculator.Funds(9).AllottedPercentage
                        formulaField.Text = FormatReportValue(searchField & " %", False)
                End Select

            End If
            ' The FENTATIA columns cover year slots 0 to 4 only. They are filled only when a FENTATIA share
            ' exists; otherwise these fields keep whatever text the report already has. Each
            ' amount is rounded to whole euros by CInt before formatting.
            If GNR_Calculator.FENTATIA_Percentage > 0 Then
                Select Case formulaField.Name
                    Case "OutputRegularFentatiaSOP_0"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.OutputRegularUWPSOP(0))).ToEuroStringFormat, False)
                    Case "OutputRegularFentatiaSOP_1"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.OutputRegularUWPSOP(1))).ToEuroStringFormat, False)
                    Case "OutputRegularFentatiaSOP_2"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.OutputRegularUWPSOP(2))).ToEuroStringFormat, False)
                    Case "OutputRegularFentatiaSOP_3"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.OutputRegularUWPSOP(3))).ToEuroStringFormat, False)
                    Case "OutputRegularFentatiaSOP_4"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.OutputRegularUWPSOP(4))).ToEuroStringFormat, False)

                    Case "FundRateFENTATIAGuar_0"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.FundRateFENTATIAGuar(0))).ToEuroStringFormat, False)
                    Case "FundRateFENTATIAGuar_1"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.FundRateFENTATIAGuar(1))).ToEuroStringFormat, False)
                    Case "FundRateFENTATIAGuar_2"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.FundRateFENTATIAGuar(2))).ToEuroStringFormat, False)
                    Case "FundRateFENTATIAGuar_3"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.FundRateFENTATIAGuar(3))).ToEuroStringFormat, False)
                    Case "FundRateFENTATIAGuar_4"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.FundRateFENTATIAGuar(4))).ToEuroStringFormat, False)

                    ' The ZeroIndexation cases mirror the two sets above, using the calculator's
                    ' zero-indexation arrays for slots 0 to 4.
                    Case "ZeroIndexationrFentatiaSOP_0"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.ZeroIndexation_RegularUWPSOP(0))).ToEuroStringFormat, False)
                    Case "ZeroIndexationrFentatiaSOP_1"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.ZeroIndexation_RegularUWPSOP(1))).ToEuroStringFormat, False)
                    Case "ZeroIndexationrFentatiaSOP_2"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.ZeroIndexation_RegularUWPSOP(2))).ToEuroStringFormat, False)
                    Case "ZeroIndexationrFentatiaSOP_3"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.ZeroIndexation_RegularUWPSOP(3))).ToEuroStringFormat, False)
                    Case "ZeroIndexationrFentatiaSOP_4"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.ZeroIndexation_RegularUWPSOP(4))).ToEuroStringFormat, False)

                    Case "ZeroIndexationFENTATIAGuar_0"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.ZeroIndexation_FundRateFENTATIAGuar(0))).ToEuroStringFormat, False)
                    Case "ZeroIndexationFENTATIAGuar_1"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.ZeroIndexation_FundRateFENTATIAGuar(1))).ToEuroStringFormat, False)
                    Case "ZeroIndexationFENTATIAGuar_2"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.ZeroIndexation_FundRateFENTATIAGuar(2))).ToEuroStringFormat, False)
                    Case "ZeroIndexationFENTATIAGuar_3"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.ZeroIndexation_FundRateFENTATIAGuar(3))).ToEuroStringFormat, False)

                    Case "ZeroIndexationFENTATIAGuar_4"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.ZeroIndexation_FundRateFENTATIAGuar(4))).ToEuroStringFormat, False)
                    ' The benefit-charge-net sums, in plain and zero-indexation form, follow the
                    ' same slot and rounding pattern as the rest of this block.
                    Case "UWPSOP_LessBenefitChargesByYear_0"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.UWPSOP_LessBenefitChargesByYear(0))).ToEuroStringFormat, False)
                    Case "UWPSOP_LessBenefitChargesByYear_1"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.UWPSOP_LessBenefitChargesByYear(1))).ToEuroStringFormat, False)
                    Case "UWPSOP_LessBenefitChargesByYear_2"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.UWPSOP_LessBenefitChargesByYear(2))).ToEuroStringFormat, False)
                    Case "UWPSOP_LessBenefitChargesByYear_3"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.UWPSOP_LessBenefitChargesByYear(3))).ToEuroStringFormat, False)
                    Case "UWPSOP_LessBenefitChargesByYear_4"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.UWPSOP_LessBenefitChargesByYear(4))).ToEuroStringFormat, False)
                    Case "ZeroIndexation_UWPSOP_LessBenefitChargesByYear_0"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.ZeroIndexation_UWPSOP_LessBenefitChargesByYear(0))).ToEuroStringFormat, False)
                    Case "ZeroIndexation_UWPSOP_LessBenefitChargesByYear_1"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.ZeroIndexation_UWPSOP_LessBenefitChargesByYear(1))).ToEuroStringFormat, False)
                    Case "ZeroIndexation_UWPSOP_LessBenefitChargesByYear_2"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.ZeroIndexation_UWPSOP_LessBenefitChargesByYear(2))).ToEuroStringFormat, False)
                    Case "ZeroIndexation_UWPSOP_LessBenefitChargesByYear_3"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.ZeroIndexation_UWPSOP_LessBenefitChargesByYear(3))).ToEuroStringFormat, False)
                    Case "ZeroIndexation_UWPSOP_LessBenefitChargesByYear_4"
                        formulaField.Text = FormatReportValue((CInt(GNR_Calculator.ZeroIndexation_UWPSOP_LessBenefitChargesByYear(4))).ToEuroStringFormat, False)

                End Select
            End If
        Next

    End Sub
    ''' <summary>
    ''' Both dates go unchanged to modUtils.BuildPremiumPaymentPeriodText, with the WOP end date as
    ''' the end and the policy start date as the start.
    ''' </summary>
    Private Shared Function GetWOPPremiumPaymentPeriodText(ByVal WEP As Date, ByVal PSD As Date) As String

        Return modUtils.BuildPremiumPaymentPeriodText(WEP, PSD)


    End Function
    ''' <summary>
    ''' Calculates the premium payment period text required for reporting
    ''' </summary>
    ''' <param name="quote">Quote object containing required data</param>
    ''' <returns>localized string containing the premium payment period text (including duration in years if appicable)</returns>
    Private Shared Function GetPremiumPaymentPeriodText(ByVal quote As QuariNia.Products.GNR.GNR_Quote) As String
        Dim premiumPaymentText As String

        ' Uses the premium payment end date as the end. PolicyStartDate.Value throws
        ' InvalidOperationException if the quote has no start date.
        premiumPaymentText = modUtils.BuildPremiumPaymentPeriodText(quote.Input.PremiumPaymentEndDate, quote.Input.PolicyStartDate.Value)

        Return premiumPaymentText

    End Function
    Private Shared Function GetBUPaymentPeriodText(ByVal quote As QuariNia.Products.GNR.GNR_Quote) As String
        Dim premiumPaymentText As String

        ' Uses the same builder as the premium payment text, with the BU coverage end date as the
        ' end of the period.
        premiumPaymentText = modUtils.BuildPremiumPaymentPeriodText(quote.Input.BUEndCoverageDate, quote.Input.PolicyStartDate.Value)

        Return premiumPaymentText

    End Function
    '============================================================================
    '<summary>
    '   This Private function will return a number which corresponds to the
    '   ReportStrings class to await the language specific frequency
    '   string.
    '</summary>
    '============================================================================
    Private Shared Function GetFrequencyID(ByVal frequencyCode As Short) As Integer
        ' Maps the number of payments per year to a frequency index: 12 to 0, 4 to 1, 2 to 2 and 1
        ' to 3.
        Select Case CInt(frequencyCode)
            Case 12 : Return 0
            Case 4 : Return 1
            Case 2 : Return 2
            Case 1 : Return 3
        End Select
    End Function


End Class
End Namespace
