Imports System.Drawing.Printing

Imports SyraNor.Quotes.BelveRa.modUtils
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Printing
Imports SyraNor.Quotes.QuariNia.Products.GNP
Imports SyraNor.Quotes.QuariNia.ValueTypes
Imports AgeOrTerm = SyraNor.Quotes.QuariNia.Constants.Duration_Types
Imports FundGrowthGroup = SyraNor.Quotes.QuariNia.Products.GNP.GrowthRateGroupType
Imports SyraNor.Quotes.BelveRa.Products.GNP.Reports
Imports SyraNor.Quotes.BelveRa.Products.BUS

Imports Microsoft.VisualBasic.CompilerServices

Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports SyraNor.Quotes.BelveRa.Resources
Imports SyraNor.Quotes.MivoTec.GNPCalcEngine

Namespace GNP
    ''' <summary>
    ''' Builds the Crystal Reports document for one GNP quote. GetReport picks a layout, binds the
    ''' calculator's annuity and fund recordsets to the report tables, and then calls
    ''' FillReportFields once for the main report and once for each IPID subreport it opens.
    ''' FillReportFields reads values from the quote, the broker, the print options and the
    ''' calculator, and writes them into formula fields by name. The class keeps no state between
    ''' calls, so every value comes from the arguments of the current call.
    ''' </summary>
    Public Class GNP_PrintEngine

        ''' <summary>
        ''' Chooses the long or short layout by printout type and premium type, binds the annuity
        ''' and fund recordsets, then fills formula fields on the main report and on each required
        ''' IPID subreport. The returned document holds the recordsets bound here.
        ''' </summary>
        Friend Shared Function GetReport(ByVal quote As GNP_Quote,
                                         ByVal broker As Broker,
                                         ByVal printOptions As PrintOptions,
                                         ByVal GNP_Calculator As MivoTec.GNPCalcEngine.Calculator) As ReportDocument

            ''' Set report depending on quote premium type
            ''' do it within to circumvent bad print formating
            ''' if you break or fill sections incorrectly

            Dim reportfile As CrystalDecisions.CrystalReports.Engine.ReportDocument
            ' One variable is reused for each subreport that gets bound. Each OpenSubreport call
            ' replaces the reference, so only the last opened subreport stays reachable through
            ' it. The data bindings already set on earlier subreports stay in place.
            Dim subreportfile As CrystalDecisions.CrystalReports.Engine.ReportDocument

            Dim reportString As String = String.Empty
            ' Each of the two recordsets is fetched from the calculator only once. The same
            ' recordset object is then bound to many tables, in the main report and in several
            ' subreports.
            Dim AnnuityTable As ADODB.Recordset
            Dim FundTable As ADODB.Recordset
            ' Each IPID handle is assigned only inside its own If block. A handle whose condition
            ' fails is never opened and is never filled.
            Dim IPIDBU As CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim IPIDWOP As CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim IPIDLC As CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim IPIDCI As CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim IPIDEU As CrystalDecisions.CrystalReports.Engine.ReportDocument

            ' This blank document gives reportfile a value for every printout type. The
            ' Illustration and Confirmation branches dispose it before they replace it with a
            ' concrete layout, so the blank document is not left open alongside the real one.
            reportfile = New CrystalDecisions.CrystalReports.Engine.ReportDocument

            ' Fill the Annuity and Fund tables
            AnnuityTable = GNP_Calculator.GetAnnuityTable()
            ' Both tables are read before the layout is chosen. They are needed whichever layout
            ' is picked, because the FundValues subreport and the main report tables are bound
            ' after the Select.
            FundTable = GNP_Calculator.GetFundTable()

            ' If PrintoutType is neither Illustration nor Confirmation, reportfile stays the blank
            ' ReportDocument created above and is bound and filled as it is.
            Select Case printOptions.PrintoutType
                ' Illustration uses the long layouts. These carry three subreports beyond
                ' FundValues, and all three are bound to the fund recordset before the common
                ' binding step below.
                Case PrintoutType.Illustration
                    'Main report
                    reportfile.Dispose()
                    ' Only PremiumType.Regular selects the RP layout. Every other premium type,
                    ' SinglePremium included, falls to the SP layout.
                    If quote.Input.PremiumType = PremiumType.Regular Then
                        reportfile = New SyraNor.Quotes.BelveRa.Products.GNP.Reports.GNP_RP_Long
                    Else
                        reportfile = New SyraNor.Quotes.BelveRa.Products.GNP.Reports.GNP_SP_Long
                    End If

                    'Surrender Values
                    subreportfile = reportfile.OpenSubreport(SubReportNames.SurrenderValues)
                    ' Every table in the subreport is bound to the same fund recordset. The
                    ' surrender penalty and BU charge subreports below follow the same rule.
                    For Each table As CrystalDecisions.CrystalReports.Engine.Table In subreportfile.Database.Tables
                        ' SetDataSource is called per table, so a subreport that holds several
                        ' tables has each one pointed at the same fund rows.
                        table.SetDataSource(FundTable)
                    Next
                    'Surrender Penalty
                    subreportfile = reportfile.OpenSubreport(SubReportNames.SurrenderPenalties)
                    For Each table As CrystalDecisions.CrystalReports.Engine.Table In subreportfile.Database.Tables
                        table.SetDataSource(FundTable)
                    Next
                    'BU Charges
                    subreportfile = reportfile.OpenSubreport(SubReportNames.BUCharges)
                    For Each table As CrystalDecisions.CrystalReports.Engine.Table In subreportfile.Database.Tables
                        table.SetDataSource(FundTable)
                    Next

                ' Confirmation uses the short layouts, which have no surrender or charge
                ' subreports to bind.
                Case PrintoutType.Confirmation
                    'Main report
                    reportfile.Dispose()
                    ' This uses the same premium-type split as the Illustration branch. Regular
                    ' selects the RP short layout, and any other type selects the SP short layout.
                    If quote.Input.PremiumType = PremiumType.Regular Then
                        reportfile = New SyraNor.Quotes.BelveRa.Products.GNP.Reports.GNP_RP_Short
                    Else
                        reportfile = New SyraNor.Quotes.BelveRa.Products.GNP.Reports.GNP_SP_Short
                    End If

            End Select

            'Fund values over 10yrs
            For Each table As CrystalDecisions.CrystalReports.Engine.Table In reportfile.Database.Tables
                ' The main report's own tables take the annuity recordset. All of its subreports,
                ' including FundValues below, take the fund recordset instead.
                table.SetDataSource(AnnuityTable)
            Next
            ' Both the long and short layouts are bound here, so every layout chosen above must
            ' contain a subreport named SubReportNames.FundValues.
            subreportfile = reportfile.OpenSubreport(SubReportNames.FundValues)
            ' OpenSubreport fails if the layout does not define a subreport with this name.
            For Each table As CrystalDecisions.CrystalReports.Engine.Table In subreportfile.Database.Tables
                table.SetDataSource(FundTable)
            Next

            'Set Formulas
            FillReportFields(reportfile, quote, broker, printOptions, GNP_Calculator)

            'IPID
            If printOptions.PrintoutType = PrintoutType.Illustration And quote.Input.BUBenefit.HasBenefit Then
                ' The IPID subreport is filled by its own call. The loop over the main report's
                ' DataDefinition.FormulaFields covers only the main report's formulas, not the
                ' formulas of its subreports. The fields that share a name are filled the same way
                ' in each.
                IPIDBU = reportfile.OpenSubreport(SubReportNames.IPID_GNPBU)
                FillReportFields(IPIDBU, quote, broker, printOptions, GNP_Calculator)
            End If

            ' The WOP IPID is printed only when there is no BU benefit, so at most one of the BU
            ' and WOP IPIDs appears. The LC, CI and EU IPIDs below are independent and can appear
            ' together.
            If printOptions.PrintoutType = PrintoutType.Illustration And quote.Input.BUBenefit.HasBenefit = False And quote.Input.WOPBenefit.HasBenefit Then
                ' WOP takes the place of BU only when the BU benefit is absent. A quote with both
                ' benefits gets the BU IPID alone.
                IPIDWOP = reportfile.OpenSubreport(SubReportNames.IPID_GNPWOP)
                FillReportFields(IPIDWOP, quote, broker, printOptions, GNP_Calculator)
            End If

            ' The operator And evaluates both sides. Each benefit object is therefore read even
            ' for a Confirmation printout, and it must not be Nothing in that case either.
            If printOptions.PrintoutType = PrintoutType.Illustration And quote.Input.LifeCoverBenefit.HasBenefit Then
                IPIDLC = reportfile.OpenSubreport(SubReportNames.IPID_GNPLC)
                FillReportFields(IPIDLC, quote, broker, printOptions, GNP_Calculator)
            End If

            ' The critical illness IPID depends only on the printout type and its own benefit
            ' flag. It is not affected by the BU and WOP choice.
            If printOptions.PrintoutType = PrintoutType.Illustration And quote.Input.CriticalIllnessBenefit.HasBenefit Then
                IPIDCI = reportfile.OpenSubreport(SubReportNames.IPID_GNPCI)
                FillReportFields(IPIDCI, quote, broker, printOptions, GNP_Calculator)
            End If

            ' The disability benefit flag controls the IPID named with EU.
            If printOptions.PrintoutType = PrintoutType.Illustration And quote.Input.DisabilityBenefit.HasBenefit Then
                IPIDEU = reportfile.OpenSubreport(SubReportNames.IPID_GNPEU)
                FillReportFields(IPIDEU, quote, broker, printOptions, GNP_Calculator)
            End If

            ' The caller receives the chosen layout with its recordsets bound and its formula
            ' fields set. Nothing here prints or exports the document.
            Return reportfile

        End Function

        ''' <summary>
        ''' Fills formula fields by name on one report or subreport. It is called for the main
        ''' report and for each IPID subreport, so the same names are handled in each.
        ''' </summary>
        Private Shared Sub FillReportFields(ByVal crystalreport As ReportDocument,
                                                      ByVal quote As GNP_Quote,
                                                      ByVal broker As Broker,
                                                      ByVal printOptions As PrintOptions,
                                                      ByVal GNP_Calculator As MivoTec.GNPCalcEngine.Calculator)
            Dim FieldValue As String
            Dim SF2 As Integer = GNP_Calculator.GetFundGrowthIndex + 1

            ' Only formula fields whose names appear in this Select or in the fund blocks below
            ' are overwritten. Any other field the report defines keeps the formula text saved in
            ' the report file. FieldValue is reset per field so one field's value cannot carry
            ' into the next.
            For Each formulafield As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinition In crystalreport.DataDefinition.FormulaFields
                FieldValue = String.Empty

                ' Names are compared as whole strings. A formula field whose name differs from
                ' every Case reaches Case Else and keeps its stored text, unless one of the fund
                ' blocks below matches it.
                Select Case formulafield.Name
                    Case "AnnuityRate"
                        ' FieldValue is a String, so values assigned to it without ToString are
                        ' converted to text implicitly when the assignment runs.
                        FieldValue = GNP_Calculator.IllustratedAnnuityRate
                        formulafield.Text = FormatReportValue(FieldValue)
                    Case "PenaltyGrowthRate"
                        FieldValue = GNP_Calculator.GrowthRates.PenaltyGrowthRate.Value.ToString
                        formulafield.Text = FormatReportValue(FieldValue)
                    Case "PrintCoverPage"
                        ' The four print switches set ReportStrings.Yes when on and an empty
                        ' string when off. The report tests the field against that text.
                        If printOptions.IsPrintingCoverPage Then
                            ' FormatReportValue wraps every value before it becomes formula text.
                            ' The same helper is used for nearly all fields in this method.
                            formulafield.Text = FormatReportValue(ReportStrings.Yes)
                        Else
                            formulafield.Text = FormatReportValue(String.Empty)
                        End If
                    Case "PrintIPID"
                        If printOptions.IsPrintingPIB Then
                            formulafield.Text = FormatReportValue(ReportStrings.Yes)
                        Else
                            formulafield.Text = FormatReportValue(String.Empty)
                        End If
                    Case "PrintPI"
                        If printOptions.IsPrintingPI Then
                            formulafield.Text = FormatReportValue(ReportStrings.Yes)
                        Else
                            formulafield.Text = FormatReportValue(String.Empty)
                        End If
                    Case "PrintBI"
                        If printOptions.IsPrintingBI Then
                            formulafield.Text = FormatReportValue(ReportStrings.Yes)
                        Else
                            formulafield.Text = FormatReportValue(String.Empty)
                        End If
                    Case "PostYear11_AllocationRate"
                        ' The value goes straight to FormatReportValue without passing through
                        ' FieldValue.
                        formulafield.Text = FormatReportValue(GNP_Calculator.GetPostYear11_AllocationRate)
                    Case "SmokerStatus"
                        ' Non-smoker maps to "0", and every other case maps to "1".
                        If quote.Input.LifeAssured.IsNonSmoker Then
                            ' The report receives the digit as text, not a Boolean.
                            FieldValue = "0"
                        Else
                            FieldValue = "1"
                        End If
                        formulafield.Text = FormatReportValue(FieldValue)
                        ''' BU benefits
                    Case "BU_SA"
                        ' Money amounts become text through ToEuroStringFormat before they are
                        ' wrapped. The same two steps recur for each monetary field below.
                        FieldValue = quote.Output.BUBenefit.SumAssured.ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)
                    Case "BUPreClaimIndexation"
                        ' The indexation and escalation rates are printed as the numeric part
                        ' returned by GetPercentageValue. No percent sign is added here.
                        FieldValue = quote.Input.BUBenefit.PreClaimIndexation.GetPercentageValue.ToString
                        formulafield.Text = FormatReportValue(FieldValue)
                    Case "BUPostClaimEscalation"
                        FieldValue = quote.Input.BUBenefit.PostClaimEscalation.GetPercentageValue.ToString
                        formulafield.Text = FormatReportValue(FieldValue)
                    Case "BUCoverageEndDate"
                        ' Both BU dates come from the quote input. They are formatted by
                        ' FormatReportDateValue and then passed through FormatReportValue.
                        FieldValue = FormatReportDateValue(quote.Input.BUEndCoverageDate)
                        formulafield.Text = FormatReportValue(FieldValue)
                    Case "BUClaimEndDate"
                        FieldValue = FormatReportDateValue(quote.Input.BUClaimEndDate)
                        formulafield.Text = FormatReportValue(FieldValue)
                    Case "BUDeferredPeriod"
                        ' The deferred period is printed in the form produced by ToValueString.
                        FieldValue = quote.Input.BUBenefit.DeferredPeriod.ToValueString
                        formulafield.Text = FormatReportValue(FieldValue)

                        ''' WOP Benefit
                    Case "WOPIndexation"
                        ' GetPercentageValue is assigned without ToString, so the conversion to
                        ' text is implicit.
                        FieldValue = quote.Input.WOPBenefit.IndexationRate.GetPercentageValue
                        formulafield.Text = FormatReportValue(FieldValue)

                        ''' Output
                    Case "Occupation"
                        ' The occupation text is printed exactly as it was entered on the life
                        ' assured's details.
                        FieldValue = quote.Input.LifeAssured.OccupationDetails.Occupation
                        formulafield.Text = FormatReportValue(FieldValue)
                    Case "EducationLevel"
                        ' The education and desk-work texts come from BUS_PrintEngine helpers. The
                        ' wording therefore matches what those helpers produce for the BUS
                        ' product.
                        FieldValue = BUS_PrintEngine.GetEducationLevelString(quote.Input.LifeAssured.OccupationDetails.Education)
                        formulafield.Text = FormatReportValue(FieldValue)
                    Case "OfficeWorkPercent"
                        FieldValue = BUS_PrintEngine.GetDeskWorkAllocationString(quote.Input.LifeAssured.OccupationDetails.DeskWorkAllocation)
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "FENTATIAFundPercentage"
                        ' The percentage is assigned to the String FieldValue and printed without
                        ' a percent sign.
                        FieldValue = quote.Input.FENTATIAFundPercentage
                        formulafield.Text = FormatReportValue(FieldValue)
                    Case "MaturityValue_Projected_PremiumLevel"
                        ' These projections are read at the calculator's selected growth index,
                        ' while the DefaultRate and EffectiveRate values below use their own
                        ' indices.
                        FieldValue = GNP_Calculator.MaturityValue_Projected_PremiumLevel(GNP_Calculator.GetFundGrowthIndex).ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "Projected_AnnuityLevel_PremiumLevel"
                        ' GetFundGrowthIndex is called again here rather than stored once. The
                        ' calculator must return the same index for each call while the fields are
                        ' filled.
                        FieldValue = GNP_Calculator.Projected_AnnuityLevel_PremiumLevel(GNP_Calculator.GetFundGrowthIndex).ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "Projected_AnnuityLevel_PremiumIndex"
                        ' This premium-index projection comes from quote.Output rather than the
                        ' calculator. It therefore does not follow GetFundGrowthIndex, unlike the
                        ' premium-level projections next to it.
                        FieldValue = quote.Output.Projected_AnnuityLevel_PremiumIndex.ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "Projected_AnnuityIndex_PremiumLevel"
                        FieldValue = GNP_Calculator.Projected_AnnuityIndex_PremiumLevel(GNP_Calculator.GetFundGrowthIndex).ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "Projected_AnnuityIndex_PremiumIndex"
                        FieldValue = quote.Output.Projected_AnnuityIndex_PremiumIndex.ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "GuaranteedAnnuity_PremiumLevel"
                        ' The guaranteed values in this group are read from quote.Output, not from
                        ' the calculator.
                        FieldValue = quote.Output.GuaranteedAnnuity_PremiumLevel.ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "MaturityValue_Guaranteed_PremiumLevel"
                        FieldValue = quote.Output.MaturityValue_Guaranteed_PremiumLevel.ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "GuaranteedAnnuity_PremiumLeve"
                        FieldValue = quote.Output.GuaranteedAnnuity_PremiumLevel.ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "GuaranteedAnnuity_PremiumIndex"
                        FieldValue = quote.Output.GuaranteedAnnuity_PremiumIndex.ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "GuaranteedAnnuityValueInd"
                        ' This field prints quote.Output.AnnuityRateFENTATIAGuar as a
                        ' euro-formatted amount.
                        FieldValue = quote.Output.AnnuityRateFENTATIAGuar.ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "Projected_MaturityValue_PremiumIndex"
                        ' The premium-index maturity value is taken from
                        ' quote.Output.MaturityValue.
                        FieldValue = quote.Output.MaturityValue.ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "Projected_MaturityValue_PremiumLevel"
                        ' This field is read from quote.Output. The field named
                        ' MaturityValue_Projected_PremiumLevel above reads the calculator at the
                        ' selected growth index instead.
                        FieldValue = quote.Output.MaturityValue_Projected_PremiumLevel.ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)
                    Case "FundMgmtFeePercent"
                        ' Both fee percentages are printed through ToString in the current
                        ' culture, and no percent sign is added.
                        formulafield.Text = FormatReportValue(GNP_Calculator.FundMgmtFeePercent.ToString)
                    Case "FundMgmtFeePercent1000K"
                        formulafield.Text = FormatReportValue(GNP_Calculator.FundMgmtFeePercentPer1000.ToString)
                    Case "AnnualPremium"
                        ' The annual premium keeps its cents, because it is not converted to Int32
                        ' first.
                        formulafield.Text = FormatReportValue(GNP_Calculator.AnnualPremium.ToEuroStringFormat)
                    Case "DefaultRate"
                        ' The rate is joined to " %" by string concatenation, so 3 prints as "3
                        ' %". The number is rendered in the current culture.
                        FieldValue = GNP_Calculator.GrowthRates.DefaultGrowthRate.Value & " %"
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "DefaultRateMaturityValue"
                        ' CShort narrows the growth-rate index and throws OverflowException
                        ' outside -32768 to 32767. The matching rate text above and this maturity
                        ' value use the same index, so they stay paired.
                        FieldValue = GNP_Calculator.MaturityValue_Projected_PremiumIndex(CShort(GNP_Calculator.GrowthRates.DefaultGrowthRateIndex)).ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "EffectiveRate"
                        FieldValue = GNP_Calculator.GrowthRates.EffectiveCostGrowthRate.Value & " %"
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "EffectiveRateMaturityValue"
                        ' Same pairing as the default rate: the effective-cost rate text and its
                        ' maturity value come from one index.
                        FieldValue = GNP_Calculator.MaturityValue_Projected_PremiumIndex(CShort(GNP_Calculator.GrowthRates.EffectiveCostGrowthRateIndex)).ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "SelectedGrowthRate"
                        ' The calculator's Fundgrowth value is printed as text, converted
                        ' implicitly.
                        FieldValue = GNP_Calculator.Fundgrowth
                        formulafield.Text = FormatReportValue(FieldValue)
                    ' These three names are matched on purpose with an empty body. They keep the
                    ' formula text defined in the report, and none of the fund blocks below can
                    ' touch them.
                    Case "MaturityValue", "NoGuaranteeAnnuityLevel", "NoGuaranteeAnnuityInd"

                    Case "BidOfferSpread"
                        ' Only the entry at index 1 is printed. Year6AllocationCharge and AdminFee
                        ' below are also read at index 1.
                        FieldValue = GNP_Calculator.BidOfferSpread(1).ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)
                    Case "GAF10K"
                        ' GAF10K is printed as a euro amount without any rounding beyond what
                        ' ToEuroStringFormat applies.
                        FieldValue = GNP_Calculator.GAF10K.ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "Total12YearBonus"
                        ' The bonus total is printed as a single euro amount.
                        FieldValue = GNP_Calculator.Total12YearBonus.ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "Year6AllocationCharge"
                        FieldValue = GNP_Calculator.Year6AllocationCharge(1).ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "MonthlyAdminFee"
                        ' The monthly fee is the AdminFee(1) amount divided by 12, for example 120
                        ' becomes 10. The result is not rounded before formatting.
                        FieldValue = (GNP_Calculator.AdminFee(1) / 12).ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                        'LOOP
                    Case "OutputRegularFentatiaSOP_0"
                        ' Convert.ToInt32 rounds a fractional value half to even (1234.5 becomes
                        ' 1234, 1235.5 becomes 1236). It throws OverflowException outside the
                        ' Int32 range, so these amounts print without cents. Indices 0 to 4 feed
                        ' the _0 to _4 fields, and all five lookups must succeed.
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.OutputRegularUWPSOP(0)).ToEuroStringFormat)
                    Case "OutputRegularFentatiaSOP_1"
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.OutputRegularUWPSOP(1)).ToEuroStringFormat)
                    Case "OutputRegularFentatiaSOP_2"
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.OutputRegularUWPSOP(2)).ToEuroStringFormat)
                    Case "OutputRegularFentatiaSOP_3"
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.OutputRegularUWPSOP(3)).ToEuroStringFormat)
                    Case "OutputRegularFentatiaSOP_4"
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.OutputRegularUWPSOP(4)).ToEuroStringFormat)

                    Case "FundRateFENTATIAGuar_0"
                        ' The same whole-euro rounding and index range apply as for the SOP fields
                        ' above. Indices 0 to 4 fill the _0 to _4 fields.
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.FundRateFENTATIAGuar(0)).ToEuroStringFormat)
                    Case "FundRateFENTATIAGuar_1"
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.FundRateFENTATIAGuar(1)).ToEuroStringFormat)
                    Case "FundRateFENTATIAGuar_2"
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.FundRateFENTATIAGuar(2)).ToEuroStringFormat)
                    Case "FundRateFENTATIAGuar_3"
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.FundRateFENTATIAGuar(3)).ToEuroStringFormat)
                    Case "FundRateFENTATIAGuar_4"
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.FundRateFENTATIAGuar(4)).ToEuroStringFormat)

                    Case "ZeroIndexationrFentatiaSOP_0"
                        ' The zero-indexation SOP series follows the same five-index, whole-euro
                        ' pattern.
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.ZeroIndexation_RegularUWPSOP(0)).ToEuroStringFormat)
                    Case "ZeroIndexationrFentatiaSOP_1"
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.ZeroIndexation_RegularUWPSOP(1)).ToEuroStringFormat)
                    Case "ZeroIndexationrFentatiaSOP_2"
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.ZeroIndexation_RegularUWPSOP(2)).ToEuroStringFormat)
                    Case "ZeroIndexationrFentatiaSOP_3"
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.ZeroIndexation_RegularUWPSOP(3)).ToEuroStringFormat)
                    Case "ZeroIndexationrFentatiaSOP_4"
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.ZeroIndexation_RegularUWPSOP(4)).ToEuroStringFormat)

                    Case "ZeroIndexationFENTATIAGuar_0"
                        ' The zero-indexation guaranteed series follows the same five-index,
                        ' whole-euro pattern as the others.
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.ZeroIndexation_FundRateFENTATIAGuar(0)).ToEuroStringFormat)
                    Case "ZeroIndexationFENTATIAGuar_1"
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.ZeroIndexation_FundRateFENTATIAGuar(1)).ToEuroStringFormat)
                    Case "ZeroIndexationFENTATIAGuar_2"
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.ZeroIndexation_FundRateFENTATIAGuar(2)).ToEuroStringFormat)
                    Case "ZeroIndexationFENTATIAGuar_3"
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.ZeroIndexation_FundRateFENTATIAGuar(3)).ToEuroStringFormat)
                    Case "ZeroIndexationFENTATIAGuar_4"
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.ZeroIndexation_FundRateFENTATIAGuar(4)).ToEuroStringFormat)

                    Case "TotalInitalCosts"
                        ' The initial costs total keeps its cents, because it skips the
                        ' Convert.ToInt32 step used by the series above.
                        FieldValue = GNP_Calculator.InitialCostsTotal.ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "ExampleFundValue"
                        FieldValue = GNP_Calculator.ExampleFundValue.ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "ExampleRenewalCosts"
                        FieldValue = GNP_Calculator.ExampleRenewalCosts.ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "ExampleYear"
                        ' The example year is assigned to FieldValue without explicit formatting.
                        FieldValue = GNP_Calculator.ExampleYear
                        formulafield.Text = FormatReportValue(FieldValue)

                        'END LOOP
                    Case "OutputRegularSOP"
                        ' A single SOP value is rounded to whole euros with the same half-to-even
                        ' rule.
                        FieldValue = Convert.ToInt32(GNP_Calculator.OutputSOP).ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "AdminFee"
                        ' This prints the full AdminFee(1) amount, while MonthlyAdminFee divides
                        ' the same entry by 12. An amount of 120 prints here as 120 and as 10 in
                        ' the monthly field.
                        FieldValue = GNP_Calculator.AdminFee(1).ToEuroStringFormat
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "ReportLayout"
                        ' The enum is printed through ToString, which gives the member name rather
                        ' than its number.
                        formulafield.Text = FormatReportValue(printOptions.ReportLayout.ToString)

                    Case "ReportOption"
                        ' CalculationOffer is printed as it is held on the quote input.
                        formulafield.Text = FormatReportValue(quote.Input.CalculationOffer)

                    Case "ClientName"
                        ' The client name comes from the policy owner, and the insured name from
                        ' the life assured. The two fields differ whenever those are different
                        ' people.
                        formulafield.Text = FormatReportValue(GetClientFullName(quote.Input.PolicyOwner))

                    Case "InsuredName"
                        formulafield.Text = FormatReportValue(GetClientFullName(quote.Input.LifeAssured))

                    Case "COBE"
                        ' A non-empty override always wins. Both Nothing and an empty string fall
                        ' back to the calculator's COBE text.
                        If String.IsNullOrEmpty(printOptions.CobeLabelOverride) Then
                            formulafield.Text = FormatReportValue(GNP_Calculator.GetCOBE)
                        Else
                            formulafield.Text = FormatReportValue(printOptions.CobeLabelOverride)
                        End If

                    Case "Gender"
                        ' Only Gender.Male prints the Male text. Any other value prints the Female
                        ' text.
                        If GNP_Calculator.Gender = Gender.Male Then
                            formulafield.Text = FormatReportValue(ReportStrings.Male)
                        Else
                            formulafield.Text = FormatReportValue(ReportStrings.Female)
                        End If

                    Case "DOB"
                        ' Without a date of birth the field gets the NotSpecified text instead of
                        ' a date.
                        If quote.Input.LifeAssured.DateOfBirth.HasValue Then
                            ' The formatted date is assigned directly, without the extra
                            ' FormatReportValue wrap that the BU dates receive.
                            formulafield.Text = FormatReportDateValue(quote.Input.LifeAssured.DateOfBirth.Value)
                        Else
                            formulafield.Text = FormatReportValue(ReportStrings.NotSpecified)
                        End If

                    Case "EntryAge"
                        ' The age at commencement is printed as a plain number through ToString.
                        formulafield.Text = FormatReportValue(quote.Input.AgeAtCommencement.ToString)

                    Case "PremiumEndDate"
                        ' The premium end date comes from the quote input, while CommDate below
                        ' uses the calculator's PolicyStartDate.
                        formulafield.Text = FormatReportDateValue(quote.Input.PremiumPaymentEndDate)

                    Case "CommDate"
                        formulafield.Text = FormatReportDateValue(GNP_Calculator.PolicyStartDate)

                    Case "MaturityAge"
                        Dim NewMaturityDate As String

                        ' This path needs both a term-based duration and a known birth date.
                        ' Because And evaluates both sides, DateOfBirth.HasValue is read in every
                        ' case.
                        If GNP_Calculator.AgeOrTerm = AgeOrTerm.Term And quote.Input.LifeAssured.DateOfBirth.HasValue Then
                            ' NewMaturityDate is a String, so the Date is converted to text in the
                            ' current culture and parsed back by CDate below. That round trip
                            ' relies on the same culture for both steps.
                            NewMaturityDate = quote.Input.LifeAssured.DateOfBirth.Value.AddYears(Convert.ToInt32(GNP_Calculator.AgeAtRetirement))
                            ' DayFlag is always True, so each test of the form DayFlag =
                            ' (condition) reduces to the condition alone.
                            Dim DayFlag As Boolean = True
                            ' When the birth day equals the policy start day, the start day is
                            ' kept and the month and year come from the maturity date. For
                            ' example, a birth date of 10 March 1980 with AgeAtRetirement 65 gives
                            ' 10 March 2045, which is passed as RepairDate(10, 3, 2045).
                            If (DayFlag = (quote.Input.LifeAssured.DateOfBirth.Value.Day = CDate(GNP_Calculator.PolicyStartDate).Day)) Then
                                Dim newday As Integer = (CDate(GNP_Calculator.PolicyStartDate).Day)
                                Dim newmonth As Integer = (CDate(NewMaturityDate).Month)
                                Dim newYear As Integer = (CDate(NewMaturityDate).Year)
                                NewMaturityDate = RepairDate(newday, newmonth, newYear)
                            Else
                                If (DayFlag = (quote.Input.LifeAssured.DateOfBirth.Value.Day < CDate(GNP_Calculator.PolicyStartDate).Day)) Then
                                    Dim newyear As Integer = CDate(GNP_Calculator.PolicyStartDate).Day
                                    Dim newmonth As Integer = Month(CDate(NewMaturityDate))
                                    Dim newday As Integer = Year(CDate(NewMaturityDate))
                                    NewMaturityDate = RepairDate(newyear, newmonth, newday)
                                Else
                                    ' When the birth day falls after the policy start day, the
                                    ' date moves to the start day of the following month. December
                                    ' rolls into January of the next year: a 12/2050 maturity
                                    ' month with start day 5 becomes 5 January 2051.
                                    If (DayFlag = (quote.Input.LifeAssured.DateOfBirth.Value.Day > CDate(GNP_Calculator.PolicyStartDate).Day)) Then
                                        ' Below December, the month moves forward by one in the
                                        ' same year. A maturity date of 20 June 2045 with start
                                        ' day 5 becomes RepairDate(5, 7, 2045).
                                        If Month(CDate(NewMaturityDate)) < 12 Then
                                            Dim Newday As Integer = CDate(GNP_Calculator.PolicyStartDate).Day
                                            Dim newmonth As Integer = CDate(NewMaturityDate).Month + 1
                                            Dim newyear As Integer = CDate(NewMaturityDate).Year
                                            NewMaturityDate = RepairDate(Newday, newmonth, newyear)
                                        Else
                                            Dim newday As Integer = CDate(GNP_Calculator.PolicyStartDate).Day
                                            Dim newmonth As Integer = Convert.ToInt32("01")
                                            Dim newyear As Integer = Year(CDate(NewMaturityDate)) + 1
                                            NewMaturityDate = RepairDate(newday, newmonth, newyear)
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            ' Without a term-based age or a known date of birth, maturity is the
                            ' policy start plus iNumberOfYears whole years.
                            NewMaturityDate = DateAdd(DateInterval.Year, GNP_Calculator.iNumberOfYears, CDate(GNP_Calculator.PolicyStartDate))
                        End If

                        formulafield.Text = FormatReportDateValue(quote.Input.MaturityDate)

                    Case "Indexation"
                        ' The percent sign is joined without a space, so a rate of 2 prints as
                        ' "2%". The DefaultRate field instead uses " %" with a space.
                        FieldValue = (Trim(CStr(GNP_Calculator.IndexationRate)) & "%")
                        ' The test compares formatted text. Whether a zero rate matches
                        ' ReportStrings.Percent0 depends on how CStr renders the rate in the
                        ' current culture.
                        If FieldValue = ReportStrings.Percent0 Then
                            formulafield.Text = FormatReportValue(ReportStrings.Keine)
                        Else
                            formulafield.Text = FormatReportValue(FieldValue)
                        End If

                    Case "CI_SA"
                        ' The critical illness sum assured is taken from quote.Output.
                        formulafield.Text = FormatReportValue(quote.Output.CriticalIllnessBenefit.SumAssured.ToEuroStringFormat)
                    Case "OutWOP"
                        ' The Boolean OutputWOP maps to the Ja or Nein text.
                        If GNP_Calculator.OutputWOP Then
                            formulafield.Text = FormatReportValue(ReportStrings.Ja)
                        Else
                            formulafield.Text = FormatReportValue(ReportStrings.Nein)
                        End If

                    Case "EffectiveCostNetRatePlusFMCLessRIY"
                        ' FormatNumber parses the ToString text back as a number in the current
                        ' culture and renders it with two decimal places, so 1.5 prints as 1.50
                        ' with the culture's decimal mark.
                        FieldValue = GNP_Calculator.EffectiveCostNetRatePlusFMCLessRIY.ToString
                        formulafield.Text = FormatReportValue(FormatNumber(FieldValue, 2))
                        formulafield.Text = FormatReportValue(FormatNumber(FieldValue, 2))
                    Case "EffectiveCostNetRate"
                        FieldValue = GNP_Calculator.EffectiveCostNetRate.ToString
                        ' The same two-decimal rendering is used for the net rate.
                        formulafield.Text = FormatReportValue(FormatNumber(FieldValue, 2))

                    Case "EffectiveCostNetRateLessRIY"
                        FieldValue = GNP_Calculator.EffectiveCostNetRateLessRIY.ToString
                        ' The same two-decimal rendering is used for the net rate less RIY.
                        formulafield.Text = FormatReportValue(FormatNumber(FieldValue, 2))

                    Case "Premium"
                        ' A single premium has no payment frequency, so the field is emptied. For
                        ' other premium types the calculator's frequency code is mapped to an ID
                        ' and then to text.
                        If quote.Input.PremiumType = PremiumType.SinglePremium Then
                            formulafield.Text = FormatReportValue(String.Empty)
                        Else
                            ' The calculator's frequency code becomes an ID through
                            ' GetFrequencyID, and GetFrequencyText turns that ID into the printed
                            ' text. A quarterly code of 4 becomes ID 1.
                            formulafield.Text = FormatReportValue(GetFrequencyText(GetFrequencyID(GNP_Calculator.Frequency)))
                        End If

                    Case "GrossPrem"
                        ' The regular premium keeps its cents. SinglePrem below is first rounded
                        ' to whole euros through Convert.ToInt32.
                        formulafield.Text = FormatReportValue(GNP_Calculator.RegularPremium.ToEuroStringFormat)

                    Case "SinglePrem"
                        formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.SinglePremium).ToEuroStringFormat)

                    Case "ShowBroker"
                        ' The broker switch uses the same convention as the other print switches:
                        ' ReportStrings.Yes when on and an empty string when off.
                        If printOptions.PrintBroker Then
                            formulafield.Text = FormatReportValue(ReportStrings.Yes)
                        Else
                            formulafield.Text = FormatReportValue(String.Empty)
                        End If

                    Case "BrokerageName"
                        ' The brokerage name is the first company line on the broker record.
                        formulafield.Text = FormatReportValue(broker.CompanyLine1)

                    Case "BrokerName"
                        formulafield.Text = FormatReportValue(GetBrokerFullName(broker))

                    Case "BrokerDescription"
                        ' BrokerDescription is always written as an empty string, which replaces
                        ' whatever text the report stores for it.
                        formulafield.Text = FormatReportValue(String.Empty)

                    Case "Address1"
                        formulafield.Text = FormatReportValue(GetBrokerStreetAddressLine(broker))

                    Case "Address2"
                        ' The post code and town are joined with one space. When both are empty,
                        ' the field holds just that space.
                        formulafield.Text = FormatReportValue(broker.PostCode & " " & broker.Town)

                    Case "TelNumber"
                        ' The telephone, fax and email values are copied from the broker record
                        ' without further formatting.
                        formulafield.Text = FormatReportValue(broker.Telephone)

                    Case "FaxNo"
                        formulafield.Text = FormatReportValue(broker.Telefax)

                    Case "Email"
                        formulafield.Text = FormatReportValue(broker.Email)

                    Case "APP_VER"
                        ' The version text comes from GetPrintEngineVersion.
                        formulafield.Text = FormatReportValue(GetPrintEngineVersion())

                    Case "Beitragszahlungsdauer"
                        ' This field is set from the returned text without passing through
                        ' FormatReportValue, unlike the other fields.
                        formulafield.Text = GetPremiumPaymentPeriodText(quote)

                    Case "DisabilityBenefit_SA"
                        ' A zero or negative amount prints the Keine text rather than a zero sum.
                        If GNP_Calculator.OutputDisabilityBenefit > 0 Then
                            formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.OutputDisabilityBenefit).ToEuroStringFormat)
                        Else
                            formulafield.Text = FormatReportValue(ReportStrings.Keine)
                        End If

                    Case "LifeCover_SA"
                        ' Same rule as the disability sum: zero or below prints the Keine text.
                        If GNP_Calculator.OutputLifeCover_SumAssured > 0 Then
                            formulafield.Text = FormatReportValue(Convert.ToInt32(GNP_Calculator.OutputLifeCover_SumAssured).ToEuroStringFormat)
                        Else
                            formulafield.Text = FormatReportValue(ReportStrings.Keine)
                        End If

                    ' SP and RP flags use ReportStrings.Yes for true and the literal "N" for
                    ' false. Both are checked against explicit premium types, so a type that is
                    ' neither gives "N" for both.
                    Case "SP"
                        If quote.Input.PremiumType = PremiumType.SinglePremium Then
                            formulafield.Text = FormatReportValue(ReportStrings.Yes)
                        Else
                            formulafield.Text = FormatReportValue("N")
                        End If

                    Case "RP"
                        If quote.Input.PremiumType = PremiumType.Regular Then
                            formulafield.Text = FormatReportValue(ReportStrings.Yes)
                        Else
                            formulafield.Text = FormatReportValue("N")
                        End If

                    Case "GuaranteedPeriod"
                        ' The guaranteed period is assigned to FieldValue and converted to text
                        ' implicitly.
                        FieldValue = GNP_Calculator.GuaranteedPeriod
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "DisabilityBenefit_Term"
                        ' The disability benefit term is assigned to FieldValue and converted to
                        ' text implicitly.
                        FieldValue = GNP_Calculator.DisabilityBenefit_Term
                        formulafield.Text = FormatReportValue(FieldValue)

                    Case "ReportOption"
                        formulafield.Text = FormatReportValue(quote.Input.CalculationOffer)

                    Case "APMPerc"
                        ' The APM fund percentage is printed through ToString with no percent
                        ' sign.
                        formulafield.Text = FormatReportValue(quote.Input.APMFundPercentage.ToString)
                    Case "SngFPerc"
                        ' Both percentages are printed through ToString in the current culture.
                        formulafield.Text = FormatReportValue(quote.Input.Funds.Percentage.ToString)
                    Case "FundCount"
                        ' Counts the calculator's funds, the same list that drives the Fund1 to
                        ' Fund10 fields below.
                        FieldValue = GNP_Calculator.Funds.Count.ToString
                        formulafield.Text = FormatReportValue(FieldValue)
                    Case "IsGrossNet"
                        ' FundGrowthGroup.Gross writes "N", and every other group writes "G".
                        If quote.Input.FundGrowthGroup = FundGrowthGroup.Gross Then
                            formulafield.Text = FormatReportValue("N")
                        Else
                            formulafield.Text = FormatReportValue("G")
                        End If
                    Case "NumOfBenefits"
                        ' The number of selected benefits is printed as plain text.
                        formulafield.Text = FormatReportValue(quote.Input.NoOfBenefitsSelect.ToString)
                    ' Names that match no Case here fall through with nothing written. They can
                    ' still be matched by the fund blocks that follow.
                    Case Else
                End Select

                ' The fund blocks run for every formula field after the main Select. Fund N's name
                ' and percentage are written only when the calculator holds at least N funds. With
                ' 3 funds, Fund1 to Fund3 are filled and Fund4 to Fund10 keep the text stored in
                ' the report. A fund beyond the tenth is never printed.
                If GNP_Calculator.Funds.Count > 0 Then
                    Select Case formulafield.Name
                        Case "Fund1name"
                            ' The fund fields are numbered from 1, but the list is indexed from 0,
                            ' so Fund1 reads Funds(0).
                            FieldValue = GNP_Calculator.Funds(0).name
                            formulafield.Text = FormatReportValue(FieldValue)
                        Case "Fund1perc"
                            FieldValue = GNP_Calculator.Funds(0).AllottedPercentage
                            ' The percentage is joined to " %", so an allotment of 40 prints as
                            ' "40 %".
                            formulafield.Text = FormatReportValue(FieldValue & " %")
                        Case Else
                    End Select

                End If

                ' Each later block checks a higher count before reading its index. This keeps
                ' every Funds(i) access within the list.
                If GNP_Calculator.Funds.Count > 1 Then
                    Select Case formulafield.Name
                        Case "Fund2name"
                            FieldValue = GNP_Calculator.Funds(1).name
                            formulafield.Text = FormatReportValue(FieldValue)
                        Case "Fund2perc"
                            FieldValue = GNP_Calculator.Funds(1).AllottedPercentage
                            formulafield.Text = FormatReportValue(FieldValue & " %")
                        Case Else
                    End Select

                End If

                If GNP_Calculator.Funds.Count > 2 Then
                    Select Case formulafield.Name
                        Case "Fund3name"
                            FieldValue = GNP_Calculator.Funds(2).name
                            formulafield.Text = FormatReportValue(FieldValue)
                        Case "Fund3perc"
                            FieldValue = GNP_Calculator.Funds(2).AllottedPercentage
                            formulafield.Text = FormatReportValue(FieldValue & " %")
                        Case Else
                    End Select

                End If

                If GNP_Calculator.Funds.Count > 3 Then
                    Select Case formulafield.Name
                        Case "Fund4name"
                            FieldValue = GNP_Calculator.Funds(3).name
                            formulafield.Text = FormatReportValue(FieldValue)
                        Case "Fund4perc"
                            FieldValue = GNP_Calculator.Funds(3).AllottedPercentage
                            formulafield.Text = FormatReportValue(FieldValue & " %")
                        Case Else
                    End Select

                End If

                If GNP_Calculator.Funds.Count > 4 Then
                    Select Case formulafield.Name
                        Case "Fund5name"
                            FieldValue = GNP_Calculator.Funds(4).name
                            formulafield.Text = FormatReportValue(FieldValue)
                        Case "Fund5perc"
                            FieldValue = GNP_Calculator.Funds(4).AllottedPercentage
                            formulafield.Text = FormatReportValue(FieldValue & " %")
                        Case Else
                    End Select

                End If

                If GNP_Calculator.Funds.Count > 5 Then
                    Select Case formulafield.Name
                        Case "Fund6name"
                            FieldValue = GNP_Calculator.Funds(5).name
                            formulafield.Text = FormatReportValue(FieldValue)
                        Case "Fund6perc"
                            FieldValue = GNP_Calculator.Funds(5).AllottedPercentage
                            formulafield.Text = FormatReportValue(FieldValue & " %")
                        Case Else
                    End Select

                End If

                If GNP_Calculator.Funds.Count > 6 Then
                    Select Case formulafield.Name
                        Case "Fund7name"
                            FieldValue = GNP_Calculator.Funds(6).name
                            formulafield.Text = FormatReportValue(FieldValue)
                        Case "Fund7perc"
                            FieldValue = GNP_Calculator.Funds(6).AllottedPercentage
                            formulafield.Text = FormatReportValue(FieldValue & " %")
                        Case Else
                    End Select

                End If

                If GNP_Calculator.Funds.Count > 7 Then
                    Select Case formulafield.Name
                        Case "Fund8name"
                            FieldValue = GNP_Calculator.Funds(7).name
                            formulafield.Text = FormatReportValue(FieldValue)
                        Case "Fund8perc"
                            FieldValue = GNP_Calculator.Funds(7).AllottedPercentage
                            formulafield.Text = FormatReportValue(FieldValue & " %")
                        Case Else
                    End Select

                End If

                If GNP_Calculator.Funds.Count > 8 Then
                    Select Case formulafield.Name
                        Case "Fund9name"
                            FieldValue = GNP_Calculator.Funds(8).name
                            formulafield.Text = FormatReportValue(FieldValue)
                        Case "Fund9perc"
                            FieldValue = GNP_Calculator.Funds(8).AllottedPercentage
                            formulafield.Text = FormatReportValue(FieldValue & " %")
                        Case Else
                    End Select

                End If

                ' The tenth block reads index 9 and runs only when at least ten funds exist.
                If GNP_Calculator.Funds.Count > 9 Then
                    Select Case formulafield.Name
                        Case "Fund10name"
                            FieldValue = GNP_Calculator.Funds(9).name
                            formulafield.Text = FormatReportValue(FieldValue)
                        Case "Fund10perc"
                            FieldValue = GNP_Calculator.Funds(9).AllottedPercentage
                            formulafield.Text = FormatReportValue(FieldValue & " %")
                        Case Else
                    End Select

                End If
            Next formulafield
        End Sub

        ''' <summary>
        ''' Builds the text for the Beitragszahlungsdauer field through
        ''' modUtils.BuildPremiumPaymentPeriodText. It uses quote.Input.PolicyStartDate, while the
        ''' CommDate field prints the calculator's PolicyStartDate.
        ''' </summary>
        Private Shared Function GetPremiumPaymentPeriodText(ByVal quote As GNP_Quote) As String

            ' quote.Input.PolicyStartDate must hold a value. Reading .Value on an empty Nullable
            ' throws InvalidOperationException.
            Return modUtils.BuildPremiumPaymentPeriodText(quote.Input.PremiumPaymentEndDate, quote.Input.PolicyStartDate.Value)

        End Function

        ''' <summary>
        ''' Codes 12, 4, 2 and 1 map to 0, 1, 2 and 3. Any other code reaches End Function without a
        ''' Return, so the caller gets Integer's default of 0, the same result as code 12.
        ''' </summary>
        Private Shared Function GetFrequencyID(ByVal frequencyCode As Short) As Integer
            ' Convert.ToInt32 widens the Short without loss. Each Case Is = n compares for
            ' equality, in the same way as Case n.
            Select Case Convert.ToInt32(frequencyCode)

                Case Is = 12 'frequency code of 12 = monthly
                    ' The IDs rise as the number of payments per year falls. GetFrequencyText
                    ' receives this ID to produce the printed frequency.
                    Return 0

                Case Is = 4
                    Return 1

                Case Is = 2
                    Return 2

                Case Is = 1
                    Return 3
            End Select
        End Function

    End Class
End Namespace
