' Builds a Crystal Reports document for a GNB quote from the quote, the broker, the print options
' and a calculator. The report class is chosen by printout type and premium type. ADODB recordsets
' fetched once from the calculator are then bound to the main report and its subreports. For short
' and long reports, each formula field whose name is recognised is filled with text drawn from the
' quote, the calculator, the print options or the broker. PUP reports receive only their PUP
' table. Two private helpers supply the premium payment period text and convert a premium
' frequency code into the index used for frequency text.
Imports ADODB
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.MivoTec.GenCalcEngine
Imports SyraNor.Quotes.BelveRa.Resources

Namespace GNB

    Public Class GNB_PrintEngine

        ''' <summary>
        ''' Returns a report whose class depends on printOptions.PrintoutType. For a printout type
        ''' other than ShortReport, LongReport or PUP, no case matches and the empty document
        ''' created below is kept and passes through the non-PUP binding and formula block. The
        ''' caller receives the document and is responsible for it.
        ''' </summary>
        Friend Shared Function GetReport(ByVal quote As QuariNia.Products.GNB.GNB_Quote, ByVal broker As Contacts.Broker, ByVal printOptions As Printing.PrintOptions, ByVal GNB_Calculator As Calculator) As CrystalDecisions.CrystalReports.Engine.ReportDocument
            ' Created so the variable is never Nothing; each case below disposes this placeholder
            ' before replacing it with a typed report.
            Dim gcPrintReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim subReport As CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim oSubTable As CrystalDecisions.CrystalReports.Engine.Table
            Dim oSubTable2 As CrystalDecisions.CrystalReports.Engine.Table
            Dim oSubTable3 As CrystalDecisions.CrystalReports.Engine.Table
            Dim oFFld As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinition
            Dim value As String

            Dim oMainTable As CrystalDecisions.CrystalReports.Engine.Table
            Dim oMainTable2 As CrystalDecisions.CrystalReports.Engine.Table

            ' All three recordsets are fetched once, before the report type is known. The values
            ' recordset is bound to several subreports (BUCharges, FundValues, SurrenderValues),
            ' so those subreports share the same Recordset object.
            Dim rsGNBAnnuityTable As Recordset = GNB_Calculator.GetAnnuityTable
            Dim rsGNBValuesTable As Recordset = GNB_Calculator.GetFundTable
            Dim rsGNBPupTable As Recordset = GNB_Calculator.GetPupTable

            Dim int_index As Integer ' index on the Maturity table

            Select Case printOptions.PrintoutType
                Case Printing.PrintoutType.ShortReport

                    ' The empty placeholder is released before the typed short report replaces it.
                    gcPrintReport.Dispose()
                    ' Rating premiums select the GNB_RP_ layouts; every other premium type selects
                    ' the GNB_SP_ layouts.
                    If quote.Input.PremiumType = QuariNia.Products.GNB.PremiumType.Rating Then
                        gcPrintReport = New BelveRa.Products.GNB.Reports.GNB_RP_Short()
                    Else
                        gcPrintReport = New BelveRa.Products.GNB.Reports.GNB_SP_Short()
                    End If

                Case Printing.PrintoutType.LongReport ' long report

                    gcPrintReport.Dispose()
                    If quote.Input.PremiumType = QuariNia.Products.GNB.PremiumType.Rating Then
                        gcPrintReport = New BelveRa.Products.GNB.Reports.GNB_RP_Long()

                        ' Only the Rating long report opens the BUCharges subreport, and it reads
                        ' from the fund values recordset.
                        subReport = gcPrintReport.OpenSubreport(Resources.SubReportNames.BUCharges)
                        For Each oSubTable In subReport.Database.Tables
                            oSubTable.SetDataSource(rsGNBValuesTable)
                        Next

                    Else ' single
                        gcPrintReport = New BelveRa.Products.GNB.Reports.GNB_SP_Long()
                    End If

                    ' This binding follows the If, so both long report classes must contain a
                    ' FundValues subreport, or OpenSubreport fails.
                    subReport = gcPrintReport.OpenSubreport(Resources.SubReportNames.FundValues)
                    For Each oSubTable2 In subReport.Database.Tables
                        oSubTable2.SetDataSource(rsGNBValuesTable)
                    Next

                ' PUP uses its own report class, and only its PUPTable subreport receives data,
                ' from the PUP recordset.
                Case Printing.PrintoutType.PUP
                    gcPrintReport.Dispose()
                    gcPrintReport = New BelveRa.Products.GNB.Reports.GNB_PUP()
                    subReport = gcPrintReport.OpenSubreport(Resources.SubReportNames.PUPTable)
                    For Each oSubTable3 In subReport.Database.Tables
                        oSubTable3.SetDataSource(rsGNBPupTable)
                    Next

            End Select


            ' Short and long reports both come through here. They get the annuity table on the
            ' main report, the values table on a SurrenderValues subreport that both layouts must
            ' contain, and the formula fields. PUP reports skip all of this.
            If printOptions.PrintoutType <> Printing.PrintoutType.PUP Then
                For Each oMainTable In gcPrintReport.Database.Tables
                    oMainTable.SetDataSource(rsGNBAnnuityTable)
                Next

                subReport = gcPrintReport.OpenSubreport(Resources.SubReportNames.SurrenderValues)
                For Each oMainTable2 In subReport.Database.Tables
                    oMainTable2.SetDataSource(rsGNBValuesTable)
                Next

                int_index = GNB_Calculator.GetFundGrowthIndex + 1
                ' The loop walks the formula fields defined in the report. A field whose name
                ' matches no case keeps its design-time text. Each field is looked up by name, so
                ' a field renamed in the report silently stops being filled.
                For Each oFFld In gcPrintReport.DataDefinition.FormulaFields
                    value = String.Empty
                    Select Case oFFld.Name
                        Case "EffectiveRate"
                            value = GNB_Calculator.GrowthRates.EffectiveCostGrowthRate.Value.ToString()
                            oFFld.Text = FormatReportValue(value)
                        Case "EffectiveCostNetRateLessRIY"
                            value = GNB_Calculator.EffectiveCostNetRateLessRIY.ToString
                            ' The number is first turned into a string, and FormatNumber converts
                            ' it back, so it must parse under the current culture. For example,
                            ' 3.14159 becomes 3.14 with two decimals.
                            oFFld.Text = FormatReportValue(FormatNumber(value, 2))
                        Case "EffectiveCostNetRatePlusFMCLessRIY"
                            value = GNB_Calculator.EffectiveCostNetRatePlusFMCLessRIY.ToString
                            oFFld.Text = FormatReportValue(FormatNumber(value, 2))
                        Case "AnnuityRate"
                            value = GNB_Calculator.IllustratedAnnuityRate
                            oFFld.Text = FormatReportValue(value)
                        Case "PostYear11_AllocationRate"
                            ' The calculator result is handed straight to FormatReportValue
                            ' without passing through value.
                            oFFld.Text = FormatReportValue(GNB_Calculator.GetPostYear11_AllocationRate)
                        Case "SmokerStatus"
                            ' The report receives a code rather than a label: "0" for a non-smoker
                            ' and "1" for anyone else.
                            If quote.Input.LifeAssured.IsNonSmoker Then
                                value = "0"
                            Else 'smoker 
                                value = "1"
                            End If
                            oFFld.Text = FormatReportValue(value)
                        Case "CommissionCode"
                            Select Case quote.Input.BrokerCommissionCode
                                Case Enums.CommissionOptions.Level100 'Niederprovision
                            End Select
                            ' ToString on the enum yields the member name, for example "Level100",
                            ' not its numeric value.
                            value = quote.Input.BrokerCommissionCode.ToString
                            oFFld.Text = FormatReportValue(value)
                        Case "GuaranteedAnnuity_PremiumIndex"
                            value = quote.Output.GuaranteedAnnuity_PremiumIndex.ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "GuaranteedAnnuity_PremiumLevel"
                            value = quote.Output.GuaranteedAnnuity_PremiumLevel.ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "MaturityValue_Guaranteed_PremiumIndex"
                            value = quote.Output.GuaranteedMaturityValue.ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "MaturityValue_Projected_PremiumLevel"
                            ' All projected maturity and annuity fields are read at the
                            ' calculator's current fund growth index. DefaultRateMaturityValue
                            ' further down uses the default growth rate index instead.
                            value = GNB_Calculator.MaturityValue_Projected_PremiumLevel(GNB_Calculator.GetFundGrowthIndex).ToEuroStringFormat 'same as regular premiums
                            oFFld.Text = FormatReportValue(value)
                        Case "MaturityValue_Projected_PremiumIndex"
                            value = GNB_Calculator.MaturityValue_Projected_PremiumIndex(GNB_Calculator.GetFundGrowthIndex).ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "Projected_AnnuityLevel_PremiumIndex"
                            value = GNB_Calculator.Projected_AnnuityLevel_PremiumIndex(GNB_Calculator.GetFundGrowthIndex).ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "Projected_AnnuityIndex_PremiumIndex"
                            value = GNB_Calculator.Projected_AnnuityIndex_PremiumIndex(GNB_Calculator.GetFundGrowthIndex).ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "Projected_AnnuityIndex_PremiumLevel"
                            value = GNB_Calculator.Projected_AnnuityIndex_PremiumLevel(GNB_Calculator.GetFundGrowthIndex).ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "GuaranteedAnnuity_RP_PremiumLevel"
                            ' This reads the same quote output as GuaranteedAnnuity_PremiumLevel,
                            ' so both fields always show the same amount.
                            value = quote.Output.GuaranteedAnnuity_PremiumLevel.ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "MaturityValue_Guaranteed_PremiumLevel"
                            value = quote.Output.MaturityValue_Guaranteed_PremiumLevel.ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "Projected_AnnuityLevel_PremiumLevel"
                            value = GNB_Calculator.Projected_AnnuityLevel_PremiumLevel(GNB_Calculator.GetFundGrowthIndex).ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "BU_SA" ' EF
                            value = quote.Output.BUBenefit.SumAssured.ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "BUPreClaimIndexation" 'EF
                            value = quote.Input.BUBenefit.PreClaimIndexation.GetPercentageValue.ToString
                            oFFld.Text = FormatReportValue(value)
                        Case "BUPostClaimEscalation" 'EF
                            value = quote.Input.BUBenefit.PostClaimEscalation.GetPercentageValue.ToString
                            oFFld.Text = FormatReportValue(value)
                        Case "BUCoverageEndDate" 'EF
                            ' The date is formatted by FormatReportDateValue and then passed
                            ' through FormatReportValue as well, unlike DOB and CommDate, which
                            ' use FormatReportDateValue alone.
                            value = FormatReportDateValue(quote.Input.BUEndCoverageDate)
                            oFFld.Text = FormatReportValue(value)
                        Case "BUClaimEndDate" 'EF
                            value = FormatReportDateValue(quote.Input.BUClaimEndDate)
                            oFFld.Text = FormatReportValue(value)
                        Case "BUDeferredPeriod" 'EF
                            value = quote.Input.BUBenefit.DeferredPeriod.ToValueString
                            oFFld.Text = FormatReportValue(value)
                        Case "WOPIndexation" 'EF
                            ' The percentage is assigned to the String variable without ToString,
                            ' relying on implicit conversion under the current culture.
                            value = quote.Input.WOPBenefit.IndexationRate.GetPercentageValue
                            oFFld.Text = FormatReportValue(value)
                        Case "Occupation"
                            value = quote.Input.LifeAssured.OccupationDetails.Occupation
                            oFFld.Text = FormatReportValue(value)
                        Case "EducationLevel"
                            ' Education and desk work texts come from the BUS print engine
                            ' helpers, so these fields share their wording with BUS reports.
                            value = BUS.BUS_PrintEngine.GetEducationLevelString(quote.Input.LifeAssured.OccupationDetails.Education)
                            oFFld.Text = FormatReportValue(value)
                        Case "OfficeWorkPercent"
                            value = BUS.BUS_PrintEngine.GetDeskWorkAllocationString(quote.Input.LifeAssured.OccupationDetails.DeskWorkAllocation)
                            oFFld.Text = FormatReportValue(value)
                        Case "FundMgmtFeePercent" ' 9.2.4
                            oFFld.Text = FormatReportValue(GNB_Calculator.FundMgmtFeePercent.ToString())
                        Case "AnnualPremium"
                            oFFld.Text = FormatReportValue(GNB_Calculator.AnnualPremium.ToEuroStringFormat)
                        Case "DefaultRate" ' 9.4.3
                            ' CStr formats with the current culture before " %" is appended. For
                            ' example, 3.5 gives "3.5 %" or "3,5 %" depending on the decimal
                            ' separator.
                            value = String.Concat(CStr(GNB_Calculator.GrowthRates.DefaultGrowthRate.Value), " %")
                            oFFld.Text = FormatReportValue(value)
                        Case "DefaultRateMaturityValue" ' 9.4.3
                            value = GNB_Calculator.MaturityValue_Projected_PremiumIndex(GNB_Calculator.GrowthRates.DefaultGrowthRateIndex).ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "ProductType"
                            value = GNB_Calculator.ProductType
                            oFFld.Text = FormatReportValue(value)
                        Case "SelectedGrowthRate" 'Fundgrowth
                            value = GNB_Calculator.Fundgrowth
                            oFFld.Text = FormatReportValue(value)
                        Case "BidOfferSpread"
                            ' BidOfferSpread, Year6AllocationCharge and AdminFee are each read
                            ' with the argument 1 here and in the cases below.
                            value = GNB_Calculator.BidOfferSpread(1).ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "GAF10K"
                            value = GNB_Calculator.GAF10K.ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "Total12YearBonus"
                            value = GNB_Calculator.Total12YearBonus.ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "Year6AllocationCharge"
                            value = GNB_Calculator.Year6AllocationCharge(1).ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "MonthlyAdminFee"
                            ' The first admin fee is divided by 12 before formatting. For example,
                            ' 120 yields 10, whereas the AdminFee case further down prints the
                            ' undivided 120.
                            value = (GNB_Calculator.AdminFee(1) / 12).ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "OutputRegularFentatiaSOP_0"
                            ' The _0 to _4 suffix of the field name is passed as the argument.
                            ' Convert.ToInt32 rounds halves to the even integer before euro
                            ' formatting, so 1234.5 gives 1234 and 1235.5 gives 1236.
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.OutputRegularUWPSOP(0)).ToEuroStringFormat)
                        Case "OutputRegularFentatiaSOP_1"
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.OutputRegularUWPSOP(1)).ToEuroStringFormat)
                        Case "OutputRegularFentatiaSOP_2"
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.OutputRegularUWPSOP(2)).ToEuroStringFormat)
                        Case "OutputRegularFentatiaSOP_3"
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.OutputRegularUWPSOP(3)).ToEuroStringFormat)
                        Case "OutputRegularFentatiaSOP_4"
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.OutputRegularUWPSOP(4)).ToEuroStringFormat)
                        Case "FundRateFENTATIAGuar_0"
                            ' Same pattern as the SOP fields: the suffix is the argument, and the
                            ' result is rounded to an integer and then euro-formatted.
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.FundRateFENTATIAGuar(0)).ToEuroStringFormat)
                        Case "FundRateFENTATIAGuar_1"
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.FundRateFENTATIAGuar(1)).ToEuroStringFormat)
                        Case "FundRateFENTATIAGuar_2"
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.FundRateFENTATIAGuar(2)).ToEuroStringFormat)
                        Case "FundRateFENTATIAGuar_3"
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.FundRateFENTATIAGuar(3)).ToEuroStringFormat)
                        Case "FundRateFENTATIAGuar_4"
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.FundRateFENTATIAGuar(4)).ToEuroStringFormat)
                        Case "ZeroIndexationrFentatiaSOP_0"
                            ' The zero indexation variants follow the same suffix, rounding and
                            ' formatting rule.
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.ZeroIndexation_RegularUWPSOP(0)).ToEuroStringFormat)
                        Case "ZeroIndexationrFentatiaSOP_1"
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.ZeroIndexation_RegularUWPSOP(1)).ToEuroStringFormat)
                        Case "ZeroIndexationrFentatiaSOP_2"
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.ZeroIndexation_RegularUWPSOP(2)).ToEuroStringFormat)
                        Case "ZeroIndexationrFentatiaSOP_3"
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.ZeroIndexation_RegularUWPSOP(3)).ToEuroStringFormat)
                        Case "ZeroIndexationrFentatiaSOP_4"
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.ZeroIndexation_RegularUWPSOP(4)).ToEuroStringFormat)
                        Case "ZeroIndexationFENTATIAGuar_0"
                            ' Same rule again, reading the zero indexation guaranteed fund rate
                            ' results.
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.ZeroIndexation_FundRateFENTATIAGuar(0)).ToEuroStringFormat)
                        Case "ZeroIndexationFENTATIAGuar_1"
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.ZeroIndexation_FundRateFENTATIAGuar(1)).ToEuroStringFormat)
                        Case "ZeroIndexationFENTATIAGuar_2"
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.ZeroIndexation_FundRateFENTATIAGuar(2)).ToEuroStringFormat)
                        Case "ZeroIndexationFENTATIAGuar_3"
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.ZeroIndexation_FundRateFENTATIAGuar(3)).ToEuroStringFormat)
                        Case "ZeroIndexationFENTATIAGuar_4"
                            oFFld.Text = FormatReportValue(Convert.ToInt32(GNB_Calculator.ZeroIndexation_FundRateFENTATIAGuar(4)).ToEuroStringFormat)
                        Case "TotalInitalCosts"
                            value = GNB_Calculator.InitialCostsTotal.ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "ExampleFundValue"
                            value = GNB_Calculator.ExampleFundValue.ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "ExampleRenewalCosts"
                            value = GNB_Calculator.ExampleRenewalCosts.ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "ExampleYear"
                            value = GNB_Calculator.ExampleYear
                            oFFld.Text = FormatReportValue(value)
                        Case "OutputRegularSOP"
                            ' CalcFinalSumOfPremiums is invoked only when the report actually
                            ' contains this field.
                            value = (GNB_Calculator.CalcFinalSumOfPremiums).ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "AdminFee"
                            value = GNB_Calculator.AdminFee(1).ToEuroStringFormat
                            oFFld.Text = FormatReportValue(value)
                        Case "ReportLayout"
                            ' The layout enum is written by member name, since ToString is used.
                            oFFld.Text = FormatReportValue(printOptions.ReportLayout.ToString)
                        Case "ClientName"
                            oFFld.Text = FormatReportValue(GetClientFullName(quote.Input.PolicyOwner))
                        Case "InsuredName"
                            oFFld.Text = FormatReportValue(GetClientFullName(quote.Input.LifeAssured))
                        Case "COBE"
                            ' A non-empty label override from the print options takes precedence
                            ' over the calculator's COBE value.
                            If String.IsNullOrEmpty(printOptions.CobeLabelOverride) Then
                                oFFld.Text = FormatReportValue(GNB_Calculator.GetCOBE)
                            Else
                                oFFld.Text = FormatReportValue(printOptions.CobeLabelOverride)
                            End If
                        Case "Gender"
                            ' Only sexind 0 prints Male; any other value prints Female.
                            If GNB_Calculator.sexind = 0 Then
                                oFFld.Text = FormatReportValue(ReportStrings.Male)
                            Else
                                oFFld.Text = FormatReportValue(ReportStrings.Female)
                            End If
                        Case "DOB"
                            ' A missing date of birth prints the NotSpecified text. Otherwise the
                            ' value is converted to Date and formatted as a date.
                            If quote.Input.LifeAssured.DateOfBirth Is Nothing Then
                                oFFld.Text = FormatReportValue(ReportStrings.NotSpecified)
                            Else
                                oFFld.Text = FormatReportDateValue(CType(quote.Input.LifeAssured.DateOfBirth, Date))
                            End If
                        Case "EntryAge"
                            oFFld.Text = FormatReportValue(quote.Input.AgeAtCommencement.ToString)
                        Case "CommDate"
                            oFFld.Text = FormatReportDateValue(GNB_Calculator.DateStart)
                        Case "MaturityAge"
                            ' The age-based path runs when AgeOrTerm is 0 and a birth date is
                            ' known. It adds AgeAtRetirement years to the birth date and then
                            ' aligns the day to the commencement day. Every other case uses the
                            ' term-based path in the Else branch. Both operands of And are always
                            ' evaluated, which is harmless here.
                            If GNB_Calculator.AgeOrTerm = 0 And quote.Input.LifeAssured.DateOfBirth IsNot Nothing Then
                                ' value holds the date as a culture-formatted string. The CType
                                ' calls below parse it back under the same culture, which keeps
                                ' the round trip consistent.
                                value = CStr(CType(quote.Input.LifeAssured.DateOfBirth, Date).AddYears(Convert.ToInt32(GNB_Calculator.AgeAtRetirement)))
                                Dim same As Boolean = True
                                ' same is True, so each comparison tests only the bracketed
                                ' condition. If the birth day equals the start day, the day
                                ' becomes the start day in the same month. For example, DOB
                                ' 15.05.1970, start 15.03.2024 and age 67 give 15.05.2037.
                                If same = (CType(quote.Input.LifeAssured.DateOfBirth, Date).Day = CType(GNB_Calculator.DateStart, Date).Day) Then
                                    Dim d As Integer = CType(GNB_Calculator.DateStart, Date).Day

                                    Dim m As Integer = CType(value, Date).Month
                                    Dim y As Integer = CType(value, Date).Year
                                    value = modUtils.RepairDate(d, m, y)
                                ElseIf same = (CType(quote.Input.LifeAssured.DateOfBirth, Date).Day < CType(GNB_Calculator.DateStart, Date).Day) Then
                                    Dim d As Integer = CType(GNB_Calculator.DateStart, Date).Day

                                    Dim m As Integer = CType(value, Date).Month
                                    Dim y As Integer = CType(value, Date).Year
                                    value = modUtils.RepairDate(d, m, y)

                                ElseIf same = (CType(quote.Input.LifeAssured.DateOfBirth, Date).Day > CType(GNB_Calculator.DateStart, Date).Day) Then
                                    ' December cannot move to month 13, so the Else branch rolls
                                    ' over to January of the following year. For example,
                                    ' 20.12.2037 with a start day of 1 gives 01.01.2038.
                                    If Month(CType(value, Date)) < 12 Then
                                        Dim d As Integer = CType(GNB_Calculator.DateStart, Date).Day

                                        Dim m As Integer = Month(CType(value, Date)) + 1

                                        Dim y As Integer = Year(CType(value, Date))
                                        value = modUtils.RepairDate(d, m, y)
                                    Else
                                        Dim d As Integer = CType(GNB_Calculator.DateStart, Date).Day
                                        Dim m As Integer = Convert.ToInt32("01")
                                        Dim y As Integer = Year(CType(value, Date)) + 1
                                        value = modUtils.RepairDate(d, m, y)
                                    End If
                                End If
                            Else
                                ' The term-based maturity is the commencement date plus
                                ' iNumberOfYears. For example, 01.03.2024 plus 25 gives
                                ' 01.03.2049.
                                value = DateAdd(DateInterval.Year, GNB_Calculator.iNumberOfYears, CType(GNB_Calculator.DateStart, Date))
                            End If
                            oFFld.Text = FormatReportDateValue(value)
                        Case "Indexation"
                            value = quote.Input.IndexationRate
                            ' When the indexation text equals ReportStrings.Percent0, the field
                            ' shows ReportStrings.Keine instead of the rate.
                            If value = ReportStrings.Percent0 Then
                                oFFld.Text = FormatReportValue(ReportStrings.Keine)
                            Else
                                oFFld.Text = FormatReportValue(value)
                            End If
                        Case "Premium"
                            ' Single premiums leave the frequency empty. Other premium types
                            ' convert the calculator's payments-per-year code through
                            ' GetFrequencyID into a resource text.
                            If quote.Input.PremiumType = QuariNia.Products.GNB.PremiumType.SinglePremium Then oFFld.Text = FormatReportValue(String.Empty) Else oFFld.Text = FormatReportValue(Resources.ModResourceStrings.GetFrequencyText(GetFrequencyID(GNB_Calculator.Freq)))
                        Case "GrossPrem"
                            oFFld.Text = FormatReportValue(GNB_Calculator.RegularPremium.ToEuroStringFormat)
                        Case "SinglePrem"
                            oFFld.Text = FormatReportValue(GNB_Calculator.SinglePremium.ToEuroStringFormat)
                        Case "ShowBroker"
                            ' This only sets a flag for the report. The broker fields below are
                            ' filled whether or not PrintBroker is set, so broker must not be
                            ' Nothing whenever the report contains them.
                            If printOptions.PrintBroker Then oFFld.Text = FormatReportValue(ReportStrings.Yes) Else oFFld.Text = FormatReportValue(String.Empty)
                        Case "BrokerageName"
                            oFFld.Text = FormatReportValue(broker.CompanyLine1)
                        Case "BrokerName"
                            oFFld.Text = FormatReportValue(GetBrokerFullName(broker))
                        Case "BrokerDescription"
                            oFFld.Text = FormatReportValue(String.Empty)
                        Case "Address1"
                            oFFld.Text = FormatReportValue(GetBrokerStreetAddressLine(broker))
                        Case "Address2"
                            ' The second address line is the postcode and town joined by a single
                            ' space.
                            oFFld.Text = FormatReportValue(String.Concat(broker.PostCode, " ", broker.Town))
                        Case "TelNumber"
                            oFFld.Text = FormatReportValue(broker.Telephone)
                        Case "FaxNo"
                            oFFld.Text = FormatReportValue(broker.Telefax)
                        Case "Email"
                            oFFld.Text = FormatReportValue(broker.Email)
                        Case "APP_VER"
                            oFFld.Text = FormatReportValue(GetPrintEngineVersion)
                        Case "Beitragszahlungsdauer"
                            ' Unlike its neighbours, this text is assigned as returned by
                            ' GetPremiumPaymentPeriodText, without FormatReportValue.
                            oFFld.Text = GetPremiumPaymentPeriodText(quote)
                        Case "OutWOP" 'WOP Output
                            ' The WOP output flag becomes the Ja or Nein resource text.
                            If GNB_Calculator.OutputWOP Then
                                oFFld.Text = FormatReportValue(ReportStrings.Ja)
                            Else
                                oFFld.Text = FormatReportValue(ReportStrings.Nein)
                            End If
                        Case "SP"
                            ' SP and RP act as flags, and each is set to Yes only for its own
                            ' premium type. A premium type that is neither SinglePremium nor
                            ' Rating leaves both empty.
                            If quote.Input.PremiumType = QuariNia.Products.GNB.PremiumType.SinglePremium Then
                                oFFld.Text = FormatReportValue(ReportStrings.Yes)
                            Else
                                oFFld.Text = FormatReportValue(String.Empty)
                            End If
                        Case "RP"
                            If quote.Input.PremiumType = QuariNia.Products.GNB.PremiumType.Rating Then
                                oFFld.Text = FormatReportValue(ReportStrings.Yes)
                            Else
                                oFFld.Text = FormatReportValue(String.Empty)
                            End If
                        Case "GuaranteedPeriod" 'GuaranteedPeriod
                            value = GNB_Calculator.GuaranteedPeriod
                            oFFld.Text = FormatReportValue(value)
                        Case "IsGrossNet"
                            ' A FundGrowthGroup of 0 is marked "N"; any other group is marked "G".
                            If quote.Input.FundGrowthGroup = 0 Then
                                oFFld.Text = FormatReportValue("N")
                            Else
                                oFFld.Text = FormatReportValue("G")
                            End If
                        Case "ReportOption"
                            ' The CalculationOffer enum is written as its integer value. For
                            ' example, a member with value 2 prints "2".
                            oFFld.Text = FormatReportValue(CStr(CInt(quote.Input.CalculationOffer)))
                        Case "PolicyTerm"
                            oFFld.Text = FormatReportValue(quote.Input.PolicyTerm.ToString)
                    End Select
                Next
            End If

            ' The caller takes ownership of the returned document.
            Return gcPrintReport

        End Function

        ''' <summary>
        ''' Builds the text from the premium payment end date and PolicyStartDate.Value, so the
        ''' policy start date must be set before a report containing Beitragszahlungsdauer is
        ''' printed.
        ''' </summary>
        Private Shared Function GetPremiumPaymentPeriodText(ByVal quote As QuariNia.Products.GNB.GNB_Quote) As String
            Return (BuildPremiumPaymentPeriodText(quote.Input.PremiumPaymentEndDate, quote.Input.PolicyStartDate.Value))
        End Function


        ''' <summary>
        ''' Maps payments per year to a frequency text index: 12 gives 0, 4 gives 1, 2 gives 2 and 1
        ''' gives 3. Any other code leaves id at the Integer default of 0 and therefore reads as
        ''' monthly.
        ''' </summary>
        Private Shared Function GetFrequencyID(ByVal frequencyCode As Integer) As Integer
            Dim id As Integer
            Select Case Convert.ToInt32(frequencyCode)
                Case 12
                    id = 0 ' monthly
                Case 4
                    id = 1 ' quarterly
                Case 2
                    id = 2 ' semiannually
                Case 1
                    id = 3 ' annually
            End Select
            Return id
        End Function


    End Class

End Namespace
