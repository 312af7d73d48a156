' Builds a Crystal Reports document for an FKP quote printout. It picks the short or long report
' from the printout type and fills each known formula field by name. The values come from the
' calculator, the quote inputs, the broker and the print options. It then binds the calculator's
' ADODB recordsets to the main report and its subreports. The three recordsets are fetched once,
' up front. The annuity recordset is shared between the formula loop, which reads columns from it,
' and the main report's tables. The fund and extra-fund recordsets feed the subreports, and
' adviser copies bind two more subreports than client copies.
Imports SyraNor.Quotes.BelveRa.Resources
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports CrystalDecisions.CrystalReports.Engine

Namespace FKP


    ''' <summary>
    ''' Holds only the shared factory below and keeps no state, so each call builds an independent
    ''' report.
    ''' </summary>
    Public Class FKP_PrintEngine

        ''' <summary>
        ''' Reads figures already held by the calculator rather than computing them, and passes
        ''' every printed value through modUtils.FormatReportValue or FormatReportDateValue. The
        ''' caller receives the populated ReportDocument and is responsible for it.
        ''' </summary>
        Friend Shared Function GetReport(ByVal quote As Quotes.QuariNia.Products.FKP.FKP_Quote, ByVal broker As Quotes.QuariNia.Contacts.Broker, ByVal printOptions As Printing.PrintOptions, ByVal FKP_Calculator As MivoTec.FKPCalcEngine.Calculator) As ReportDocument

            ' A bare ReportDocument is the starting point. For any printout type other than client
            ' or adviser copy it is kept as is, without a report layout loaded.
            Dim report As New ReportDocument
            If printOptions.PrintoutType = Printing.PrintoutType.ClientCopy Then

                ' The placeholder is disposed before the variable is pointed at the typed short
                ' layout, so it is not left undisposed.
                report.Dispose()
                report = New Reports.FKP_Short

            ElseIf printOptions.PrintoutType = Printing.PrintoutType.AdviserCopy Then

                report.Dispose()
                report = New Reports.FKP_Long

            End If


            ' This recordset serves two purposes: the MaturityValue and NoGuaranteeAnnuity fields
            ' read columns from its current row, and it later becomes the data source of every
            ' main-report table.
            Dim annRecord As ADODB.Recordset = FKP_Calculator.GetAnnuityTable


            ' The fund and extra-fund recordsets are only used for subreport binding further down.
            Dim fundRecord As ADODB.Recordset = FKP_Calculator.GetFundTable
            Dim extrafundRecord As ADODB.Recordset = FKP_Calculator.GetExtraFundTable

            Dim subReport As ReportDocument

            ' Annuity-table column names carry a numeric suffix equal to the fund growth index
            ' plus one. For example, index 2 gives the columns "MaturityRate3",
            ' "NoGuaranteeAnnuityLevel3" and "NoGuaranteeAnnuityInd3".
            Dim iCount As Integer = FKP_Calculator.GetFundGrowthIndex + 1
            Dim sPeriod As String

            ' Each formula field is matched by its exact name. Fields whose names appear in no
            ' Case keep the text they were designed with. sPeriod is reset per field so a previous
            ' field's value cannot leak into the next one.
            For Each fRpt As FormulaFieldDefinition In report.DataDefinition.FormulaFields
                sPeriod = String.Empty
                Select Case fRpt.Name
                    Case "AnnuityRate"

                        ' The rate is implicitly converted to a string on assignment and printed
                        ' without rounding.
                        sPeriod = FKP_Calculator.IllustratedAnnuityRate
                        fRpt.Text = modUtils.FormatReportValue(sPeriod, False)

                    Case "EffectiveCostNetRatePlusFMCLessRIY"

                        ' The rate is turned into text and then rounded by FormatNumber to two
                        ' decimals with culture grouping, e.g. 3.14159 becomes "3.14".
                        Dim dPeriod As Double = FKP_Calculator.EffectiveCostNetRatePlusFMCLessRIY
                        sPeriod = dPeriod.ToString
                        fRpt.Text = modUtils.FormatReportValue(FormatNumber(sPeriod, 2), False)
                        fRpt.Text = modUtils.FormatReportValue(FormatNumber(sPeriod, 2), False)
                    Case "EffectiveCostNetRate"


                        Dim dPeriod As Double = FKP_Calculator.EffectiveCostNetRate
                        sPeriod = dPeriod.ToString
                        fRpt.Text = modUtils.FormatReportValue(FormatNumber(sPeriod, 2), False)


                    Case "EffectiveCostNetRateLessRIY"


                        Dim dPeriod As Double = FKP_Calculator.EffectiveCostNetRateLessRIY
                        sPeriod = dPeriod.ToString
                        fRpt.Text = modUtils.FormatReportValue(FormatNumber(sPeriod, 2), False)


                    Case "EffectiveRate"

                        Dim dPeriod As Double

                        ' Unlike the cost rates above, this growth rate is printed with its full
                        ' precision and no percent sign.
                        dPeriod = FKP_Calculator.GrowthRates.EffectiveCostGrowthRate.Value
                        sPeriod = dPeriod.ToString

                        fRpt.Text = modUtils.FormatReportValue(sPeriod, False)

                    Case "RIY"
                        sPeriod = FKP_Calculator.RIY.ToString
                        fRpt.Text = modUtils.FormatReportValue(FormatNumber(sPeriod, 2), False)

                    Case "FundMgmtFeePercent"

                        ' The fee percentage is printed as its default ToString text, unrounded.
                        fRpt.Text = modUtils.FormatReportValue(FKP_Calculator.FundMgmtFeePercent.ToString, False)

                    Case "1000xFMC"

                        ' Fills the field named "1000xFMC" from the per-1000 variant of the fund
                        ' management fee.
                        fRpt.Text = modUtils.FormatReportValue(FKP_Calculator.FundMgmtFeePercentPer1000.ToString, False)

                    Case "ReportLayout"

                        ' The layout enum is printed by its member name.
                        fRpt.Text = modUtils.FormatReportValue(printOptions.ReportLayout.ToString, False)

                    Case "DefaultRate"
                        ' A " %" suffix is appended here, e.g. 4 becomes "4 %".
                        sPeriod = FKP_Calculator.GrowthRates.DefaultGrowthRate.Value & " %"
                        fRpt.Text = modUtils.FormatReportValue(sPeriod, False)

                    Case "DefaultRateMaturityValue"

                        ' The future-value array is indexed first by growth-rate index and then by
                        ' year. With the default index 1 and a 20-year term it reads FVArrays(1,
                        ' 20), the value at the final year.
                        sPeriod = FKP_Calculator.FVArrays(FKP_Calculator.GrowthRates.DefaultGrowthRateIndex, Convert.ToInt32(FKP_Calculator.iNumberOfYears)).ToEuroStringFormat

                        fRpt.Text = modUtils.FormatReportValue(sPeriod, False)

                    Case "FundGrowthRate"
                        sPeriod = FKP_Calculator.Fundgrowth
                        fRpt.Text = modUtils.FormatReportValue(sPeriod, False)

                    Case "MaturityValue"
                        sPeriod = Convert.ToDouble(annRecord.Fields("MaturityRate" & iCount).Value).ToEuroStringFormat

                        fRpt.Text = modUtils.FormatReportValue(sPeriod, False)

                    Case "NoGuaranteeAnnuityLevel"

                        sPeriod = Convert.ToDouble(annRecord.Fields("NoGuaranteeAnnuityLevel" & iCount).Value).ToEuroStringFormat()

                        fRpt.Text = modUtils.FormatReportValue(sPeriod, False)

                    Case "NoGuaranteeAnnuityInd"

                        sPeriod = Convert.ToDouble(annRecord.Fields("NoGuaranteeAnnuityInd" & iCount).Value).ToEuroStringFormat


                        fRpt.Text = modUtils.FormatReportValue(sPeriod, False)


                    Case "GAF10K"
                        sPeriod = FKP_Calculator.GAF10K.ToEuroStringFormat
                        fRpt.Text = modUtils.FormatReportValue(sPeriod, False)

                    Case "TotalInitalCosts"
                        sPeriod = FKP_Calculator.InitialCostsTotal.ToEuroStringFormat
                        fRpt.Text = modUtils.FormatReportValue(sPeriod, False)

                    Case "ExampleFundValue"
                        sPeriod = FKP_Calculator.ExampleFundValue.ToEuroStringFormat
                        fRpt.Text = modUtils.FormatReportValue(sPeriod, False)

                    Case "ExampleRenewalCosts"
                        sPeriod = FKP_Calculator.ExampleRenewalCosts.ToEuroStringFormat()
                        fRpt.Text = modUtils.FormatReportValue(sPeriod, False)

                    Case "ExampleYear"
                        sPeriod = FKP_Calculator.ExampleYear
                        fRpt.Text = modUtils.FormatReportValue(sPeriod, False)

                    Case "ClientName"
                        ' The client is the policy owner, while the insured name below comes from
                        ' the life assured. The two can differ.
                        fRpt.Text = modUtils.FormatReportValue(modUtils.GetClientFullName(quote.Input.PolicyOwner), False)

                    Case "InsuredName"
                        fRpt.Text = modUtils.FormatReportValue(modUtils.GetClientFullName(quote.Input.LifeAssured), False)

                    Case "Gender"
                        ' The gender enum is passed to GetGenderString as its integer code.
                        fRpt.Text = modUtils.FormatReportValue(modUtils.GetGenderString(Convert.ToInt32(quote.Input.LifeAssured.Gender)), False)

                    Case "EntryAge"
                        fRpt.Text = modUtils.FormatReportValue(quote.Input.AgeAtCommencement.ToString, False)

                    Case "DOB"
                        ' This reads DateOfBirth.Value without the HasValue check used for
                        ' MaturityAge, so it requires a date of birth to be present.
                        fRpt.Text = modUtils.FormatReportDateValue(quote.Input.LifeAssured.DateOfBirth.Value, False)

                    Case "MaturityAge"

                        ' Age-based maturity applies only when AgeOrTerm is 0 and a date of birth
                        ' exists. Otherwise the term branch below is used. The target is the
                        ' birthday at retirement age, moved to the policy start's day of month.
                        If FKP_Calculator.AgeOrTerm = 0 And quote.Input.LifeAssured.DateOfBirth.HasValue Then
                            Dim tDate As Date = quote.Input.LifeAssured.DateOfBirth.Value.AddYears(FKP_Calculator.RetAge.ToInt32())

                            Dim pDay As Integer = quote.Input.PolicyStartDate.Value.Day
                            Dim pMonth As Integer
                            Dim pYear As Integer

                            ' If the birthday falls on or before that day, the same month is kept.
                            ' For example, a birthday on the 20th with a start day of 25 gives the
                            ' 25th of the birthday's month.
                            If tDate.Day <= pDay Then
                                pMonth = tDate.Month
                                pYear = tDate.Year
                                sPeriod = modUtils.RepairDate(pDay, pMonth, pYear)

                            Else

                                If tDate.Month < 12 Then
                                    pMonth = tDate.Month + 1
                                    pYear = tDate.Year
                                    sPeriod = modUtils.RepairDate(pDay, pMonth, pYear)
                                Else

                                    pMonth = 1
                                    pYear = tDate.Year + 1
                                    sPeriod = modUtils.RepairDate(pDay, pMonth, pYear)
                                End If

                            End If
                        Else
                            ' In the term-based case the date is policy start plus the number of
                            ' years. The Date is implicitly stored in the string sPeriod before
                            ' being formatted below.
                            sPeriod = quote.Input.PolicyStartDate.Value.AddYears(Convert.ToInt32(FKP_Calculator.iNumberOfYears))
                        End If

                        fRpt.Text = modUtils.FormatReportDateValue(sPeriod, False)

                    Case "CommDate"

                        ' The commencement date comes from the calculator's DateStart. The
                        ' term-based maturity above uses the quote's PolicyStartDate instead.
                        fRpt.Text = modUtils.FormatReportDateValue(FKP_Calculator.DateStart, False)

                    Case "SinglePrem"
                        ' The premium is converted to a whole number before euro formatting, so it
                        ' prints without cents.
                        fRpt.Text = modUtils.FormatReportValue(Convert.ToInt32(FKP_Calculator.SinglePremium).ToEuroStringFormat, False)

                    Case "BrokerName"

                        fRpt.Text = modUtils.FormatReportValue(modUtils.GetBrokerFullName(broker), False)

                    Case "BrokerDescription"

                        ' Always blank in this printout.
                        fRpt.Text = modUtils.FormatReportValue(String.Empty, False)

                    Case "BrokerageName"

                        fRpt.Text = modUtils.FormatReportValue(broker.CompanyLine1, False)

                    Case "ShowBroker"

                        ' The field carries the localized "Yes" text when broker details should
                        ' print, and an empty string otherwise.
                        If printOptions.PrintBroker Then
                            fRpt.Text = modUtils.FormatReportValue(ReportStrings.Yes, False)
                        Else
                            fRpt.Text = modUtils.FormatReportValue(String.Empty, False)
                        End If

                    Case "Address1"

                        fRpt.Text = modUtils.FormatReportValue(modUtils.GetBrokerStreetAddressLine(broker), False)

                    Case "Address2"

                        ' Postcode and town are joined by one space. If both are empty, the field
                        ' holds just that space.
                        fRpt.Text = modUtils.FormatReportValue(broker.PostCode & " " & broker.Town, False)

                    Case "TelNumber"

                        fRpt.Text = modUtils.FormatReportValue(broker.Telephone, False)

                    Case "FaxNo"

                        fRpt.Text = modUtils.FormatReportValue(broker.Telefax, False)

                    Case "Email"

                        fRpt.Text = modUtils.FormatReportValue(broker.Email, False)

                    Case "APP_VER"

                        fRpt.Text = modUtils.FormatReportValue(modUtils.GetPrintEngineVersion, False)

                    Case "COBE"

                        ' A non-empty override label takes precedence over the calculator's COBE
                        ' text.
                        If String.IsNullOrEmpty(printOptions.CobeLabelOverride) Then
                            fRpt.Text = modUtils.FormatReportValue(FKP_Calculator.GetCOBE(), False)
                        Else
                            fRpt.Text = modUtils.FormatReportValue(printOptions.CobeLabelOverride, False)
                        End If

                    Case "LatestCommDate"


                        Dim startDate As Date = FKP_Calculator.DateStart
                        ' The latest date is the start date plus (85 minus entry age) years. An
                        ' entry age of 60 gives 25 years after start, while an age above 85 yields
                        ' a date before the start.
                        sPeriod = startDate.AddYears(85 - quote.Input.AgeAtCommencement)
                        fRpt.Text = modUtils.FormatReportDateValue(sPeriod, False)


                    Case "GuaranteedPeriod"
                        sPeriod = FKP_Calculator.GuaranteedPeriod
                        fRpt.Text = modUtils.FormatReportValue(sPeriod, False)


                    Case "FundCount"
                        ' Prints the number of funds, even when it exceeds the ten slots filled
                        ' below.
                        sPeriod = FKP_Calculator.Funds.Count.ToString
                        fRpt.Text = modUtils.FormatReportValue(sPeriod, False)

                    Case "APMPerc"
                        fRpt.Text = modUtils.FormatReportValue(quote.Input.APMFundPercentage.ToString, False)

                    Case "IsGrossNet"
                        ' Net growth prints "N". Every other growth-rate type prints "G".
                        If quote.Input.FundGrowthRateType = Quotes.QuariNia.Products.FKP.GrowthRateGroupType.Net Then
                            fRpt.Text = modUtils.FormatReportValue("N", False)
                        Else
                            fRpt.Text = modUtils.FormatReportValue("G", False)
                        End If

                End Select

                ' Ten fixed fund slots follow. Slot N reads Funds(N - 1) only when that many funds
                ' exist, so empty slots keep their design-time text. Funds beyond the tenth are
                ' not printed individually. Percentages get a " %" suffix.
                If FKP_Calculator.Funds.Count > 0 Then
                    Select Case fRpt.Name
                        Case "Fund1name"
                            sPeriod = FKP_Calculator.Funds(0).name
                            fRpt.Text = modUtils.FormatReportValue(sPeriod, False)
                        Case "Fund1perc"
                            sPeriod = FKP_Calculator.Funds(0).AllottedPercentage
                            fRpt.Text = modUtils.FormatReportValue(sPeriod & " %", False)
                    End Select
                End If

                ' The second slot, and each one after it, repeats the same pattern with the next
                ' index.
                If FKP_Calculator.Funds.Count > 1 Then
                    Select Case fRpt.Name
                        Case "Fund2name"
                            sPeriod = FKP_Calculator.Funds(1).name
                            fRpt.Text = modUtils.FormatReportValue(sPeriod, False)
                        Case "Fund2perc"
                            sPeriod = FKP_Calculator.Funds(1).AllottedPercentage
                            fRpt.Text = modUtils.FormatReportValue(sPeriod & " %", False)
                    End Select
                End If

                If FKP_Calculator.Funds.Count > 2 Then
                    Select Case fRpt.Name
                        Case "Fund3name"
                            sPeriod = FKP_Calculator.Funds(2).name
                            fRpt.Text = modUtils.FormatReportValue(sPeriod, False)
                        Case "Fund3perc"
                            sPeriod = FKP_Calculator.Funds(2).AllottedPercentage
                            fRpt.Text = modUtils.FormatReportValue(sPeriod & " %", False)
                    End Select
                End If

                If FKP_Calculator.Funds.Count > 3 Then
                    Select Case fRpt.Name
                        Case "Fund4name"
                            sPeriod = FKP_Calculator.Funds(3).name
                            fRpt.Text = modUtils.FormatReportValue(sPeriod, False)
                        Case "Fund4perc"
                            sPeriod = FKP_Calculator.Funds(3).AllottedPercentage
                            fRpt.Text = modUtils.FormatReportValue(sPeriod & " %", False)
                    End Select
                End If

                If FKP_Calculator.Funds.Count > 4 Then
                    Select Case fRpt.Name
                        Case "Fund5name"
                            sPeriod = FKP_Calculator.Funds(4).name
                            fRpt.Text = modUtils.FormatReportValue(sPeriod, False)
                        Case "Fund5perc"
                            sPeriod = FKP_Calculator.Funds(4).AllottedPercentage
                            fRpt.Text = modUtils.FormatReportValue(sPeriod & " %", False)
                    End Select
                End If

                If FKP_Calculator.Funds.Count > 5 Then
                    Select Case fRpt.Name
                        Case "Fund6name"
                            sPeriod = FKP_Calculator.Funds(5).name
                            fRpt.Text = modUtils.FormatReportValue(sPeriod, False)
                        Case "Fund6perc"
                            sPeriod = FKP_Calculator.Funds(5).AllottedPercentage
                            fRpt.Text = modUtils.FormatReportValue(sPeriod & " %", False)
                    End Select
                End If

                If FKP_Calculator.Funds.Count > 6 Then
                    Select Case fRpt.Name
                        Case "Fund7name"
                            sPeriod = FKP_Calculator.Funds(6).name
                            fRpt.Text = modUtils.FormatReportValue(sPeriod, False)
                        Case "Fund7perc"
                            sPeriod = FKP_Calculator.Funds(6).AllottedPercentage
                            fRpt.Text = modUtils.FormatReportValue(sPeriod & " %", False)
                    End Select
                End If

                If FKP_Calculator.Funds.Count > 7 Then
                    Select Case fRpt.Name
                        Case "Fund8name"
                            sPeriod = FKP_Calculator.Funds(7).name
                            fRpt.Text = modUtils.FormatReportValue(sPeriod, False)
                        Case "Fund8perc"
                            sPeriod = FKP_Calculator.Funds(7).AllottedPercentage
                            fRpt.Text = modUtils.FormatReportValue(sPeriod & " %", False)
                    End Select
                End If

                If FKP_Calculator.Funds.Count > 8 Then
                    Select Case fRpt.Name
                        Case "Fund9name"
                            sPeriod = FKP_Calculator.Funds(8).name
                            fRpt.Text = modUtils.FormatReportValue(sPeriod, False)
                        Case "Fund9perc"
                            sPeriod = FKP_Calculator.Funds(8).AllottedPercentage
                            fRpt.Text = modUtils.FormatReportValue(sPeriod & " %", False)
                    End Select
                End If

                If FKP_Calculator.Funds.Count > 9 Then
                    Select Case fRpt.Name
                        Case "Fund10name"
                            sPeriod = FKP_Calculator.Funds(9).name
                            fRpt.Text = modUtils.FormatReportValue(sPeriod, False)
                        Case "Fund10perc"
                            sPeriod = FKP_Calculator.Funds(9).AllottedPercentage
                            fRpt.Text = modUtils.FormatReportValue(sPeriod & " %", False)
                    End Select
                End If
            Next

            ' Prepare subreports

            For Each crTable As CrystalDecisions.CrystalReports.Engine.Table In report.Database.Tables
                ' Every table of the main report is bound to the annuity recordset, the same one
                ' the formula loop read from.
                crTable.SetDataSource(annRecord)
            Next

            ' subReport is reused for each subreport in turn. Both fund-value subreports are bound
            ' for every printout type, the first to the fund table and the second to the
            ' extra-fund table.
            subReport = report.OpenSubreport(SubReportNames.FKPFundValues01)


            For Each crTable As CrystalDecisions.CrystalReports.Engine.Table In subReport.Database.Tables
                crTable.SetDataSource(fundRecord)
            Next

            subReport = report.OpenSubreport(SubReportNames.FKPFundValues02)

            For Each crTable As CrystalDecisions.CrystalReports.Engine.Table In subReport.Database.Tables
                crTable.SetDataSource(extrafundRecord)
            Next

            ' Only adviser copies bind the two surrender-penalty subreports, again pairing them
            ' with the fund and extra-fund recordsets respectively.
            If printOptions.PrintoutType = Printing.PrintoutType.AdviserCopy Then
                subReport = report.OpenSubreport(SubReportNames.FKPSurrenderPenalties)

                For Each crTable As CrystalDecisions.CrystalReports.Engine.Table In subReport.Database.Tables
                    crTable.SetDataSource(fundRecord)
                Next

                subReport = report.OpenSubreport(SubReportNames.SurrenderPenalties)

                For Each crTable As CrystalDecisions.CrystalReports.Engine.Table In subReport.Database.Tables
                    crTable.SetDataSource(extrafundRecord)
                Next

            End If

            ' Returned with formulas set and data sources bound, ready for the caller to export or
            ' print.
            Return report

        End Function

    End Class

End Namespace
