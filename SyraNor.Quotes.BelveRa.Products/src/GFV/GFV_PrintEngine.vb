' Builds a filled Crystal Reports document for a quote. GetReport picks the main report class from
' the calculator's product type and opens its subreports. For one product type it also binds the
' calculator's sum-assured recordset to the pre-indexation subreport. It then reads three
' sum-assured amounts at policy years 6, 11 and 16 from that recordset. FillReportFields walks a
' report's formula fields and sets each one it recognises from the quote, broker, print options
' and calculator. The small helpers at the end turn codes into display strings. The same fill
' routine runs on the main report and, when the IsPrintingPIB flag is set, on the subreport opened
' under Resources.SubReportNames.IPID_GFVP.
Option Strict On
Option Explicit On


Imports modUtils = SyraNor.Quotes.BelveRa.modUtils
Imports modExtensionMethods = SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods
Imports mdlEnumerators = SyraNor.Quotes.MivoTec.GFVCalcEngine.Enumerators
Imports OfferOptions = SyraNor.Quotes.QuariNia.Products.GFV.OfferOptions

Imports SyraNor.Quotes.QuariNia.Products.GFV
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.MivoTec.GFVCalcEngine
Imports SyraNor.Quotes.QuariNia.Printing
Imports SyraNor.Quotes.BelveRa.Products.GFV.Reports

Imports CrystalDecisions.CrystalReports.Engine

Imports ADODB


Namespace GFV

Public Class GFV_PrintEngine

	''' <summary>
	''' Fetches the recordset before choosing the report, because both the pre-indexation subreport
	''' binding and the year-by-year amount loop read from it.
	''' </summary>
	Friend Shared Function GetReport(ByVal quote As GFV_Quote, ByVal broker As Broker,
									 ByVal printOptions As PrintOptions,
									 ByVal GFV_Calculator As GFVCalculator) As ReportDocument


		' These default instances are what gets filled and returned if ProductType matches neither
		' case below. In both known cases they are disposed and replaced.
		Dim LTGFreportDocument As New ReportDocument
		Dim PreIndexationSubReportDocument As ReportDocument
		Dim InitialCoverGroupSubReportDocument As New ReportDocument
		Dim rsGFV As Recordset
		Dim i%


		' The table depends on the quote's calculation offer. The code below reads its second
		' column (Fields(1)) as the amount for each policy year.
		rsGFV = GFV_Calculator.GetSumAssuredTable(quote.Input.CalculationOffer)

		Dim d6To10Amount, d11To15Amount, d16PlusAmount As Decimal
		' Nothing assigned to a Decimal is 0, so any band the policy term does not reach is
		' printed as a zero euro amount.
		d6To10Amount = Nothing : d11To15Amount = Nothing : d16PlusAmount = Nothing

		Dim decUpprBndCl() As Decimal

		' This gives indices 0 to 100. The loop writes indices 1 to iPolicyTerm, so it relies on
		' the term being at most 100.
		ReDim decUpprBndCl(100)


		Select Case GFV_Calculator.ProductType
			Case mdlEnumerators.GF_Types.grp_fin_Value

				' The placeholder documents are disposed before the variables are pointed at the
				' product-specific report and subreport.
				LTGFreportDocument.Dispose()
				InitialCoverGroupSubReportDocument.Dispose()
				LTGFreportDocument = New GFV_Long
				InitialCoverGroupSubReportDocument = LTGFreportDocument.OpenSubreport(Resources.SubReportNames.IPID_GFVP)

			Case mdlEnumerators.GF_Types.grp_fin_Proceed

				LTGFreportDocument.Dispose()
				InitialCoverGroupSubReportDocument.Dispose()
				LTGFreportDocument = New GFP_Long
				PreIndexationSubReportDocument = LTGFreportDocument.OpenSubreport(Resources.SubReportNames.PreClaimIndexation)

				' Every table in the pre-indexation subreport receives the same sum-assured
				' recordset as its data source.
				For Each reportTable As Table In PreIndexationSubReportDocument.Database.Tables
					reportTable.SetDataSource(rsGFV)
				Next

				InitialCoverGroupSubReportDocument = LTGFreportDocument.OpenSubreport(Resources.SubReportNames.IPID_GFVP)

		End Select

		' Rewinds to the first row so that loop step i reads year i. The recordset needs at least
		' iPolicyTerm rows.
		rsGFV.MoveFirst()

		For i = 1 To GFV_Calculator.iPolicyTerm
			decUpprBndCl(i) = CDec(rsGFV.Fields(1).Value)
			rsGFV.MoveNext()
		Next i

		' Each band takes the amount at its first year. With a term of 12, years 6 and 11 are set
		' and Amount16Plus stays 0. With a term of 5, all three stay 0.
		If (GFV_Calculator.iPolicyTerm >= 16) Then
			d6To10Amount = decUpprBndCl(6) : d11To15Amount = decUpprBndCl(11) : d16PlusAmount = decUpprBndCl(16)
		ElseIf (GFV_Calculator.iPolicyTerm >= 11) Then
			d6To10Amount = decUpprBndCl(6) : d11To15Amount = decUpprBndCl(11)
		ElseIf (GFV_Calculator.iPolicyTerm >= 6) Then
			d6To10Amount = decUpprBndCl(6)
		End If


		Dim stStorage As String
		stStorage = String.Empty

		' The main report is always filled. The subreport is filled with identical values only
		' when IsPrintingPIB is set.
		FillReportFields(LTGFreportDocument, quote, broker, printOptions, GFV_Calculator,
						 d6To10Amount, d11To15Amount, d16PlusAmount)

		If printOptions.IsPrintingPIB Then

			FillReportFields(InitialCoverGroupSubReportDocument, quote, broker, printOptions, GFV_Calculator,
							 d6To10Amount, d11To15Amount, d16PlusAmount)

		End If

		Return LTGFreportDocument

	End Function


	''' <summary>
	''' Sets formula field text by matching on field name. Names not listed are left unchanged.
	''' After the loop, the premium fields are looked up directly by name, so each report passed in
	''' is expected to define them whenever the offer is Bid, Load or Both.
	''' </summary>
	Private Shared Sub FillReportFields(ByVal crystalreport As ReportDocument,
										ByVal quote As GFV_Quote,
										ByVal broker As Broker,
										ByVal printOptions As PrintOptions,
										ByVal GFV_Calculator As GFVCalculator,
										ByVal d6To10Amount As Decimal,
										ByVal d11To15Amount As Decimal,
										ByVal d16PlusAmount As Decimal)

		Dim formulaFields As FormulaFieldDefinitions = crystalreport.DataDefinition.FormulaFields
		Dim formulaField As FormulaFieldDefinition
		Dim stStorage As String

		For Each formulaField In crystalreport.DataDefinition.FormulaFields

			Select Case formulaField.Name

				' Each print flag is written as the localized Yes string when set and as an empty
				' string otherwise.
				Case "PrintCoverPage"

					If printOptions.IsPrintingCoverPage Then
						formulaField.Text = FormatReportValue(Resources.ReportStrings.Yes)
					Else
						formulaField.Text = FormatReportValue(String.Empty)
					End If

				Case "PrintIPID"

					If printOptions.IsPrintingPIB Then
						formulaField.Text = FormatReportValue(Resources.ReportStrings.Yes)
					Else
						formulaField.Text = FormatReportValue(String.Empty)
					End If


				Case "PrintBI"

					If printOptions.IsPrintingBI Then
						formulaField.Text = FormatReportValue(Resources.ReportStrings.Yes)
					Else
						formulaField.Text = FormatReportValue(String.Empty)
					End If


				' Benefit flags are written as the literals "Y" or "N", not as the localized Yes
				' string.
				Case "HasCI"

					If quote.Input.CriticalIllnessBenefit.HasBenefit Then
						stStorage = "Y"
					Else
						stStorage = "N"
					End If
					formulaField.Text = FormatReportValue(stStorage)


				Case "HasLTC"

					If quote.Input.LongTermCareBenefit.HasBenefit Then
						stStorage = "Y"
					Else
						stStorage = "N"
					End If
					formulaField.Text = FormatReportValue(stStorage)


				' The Decimal band amounts are converted to Double before euro formatting.
				Case "Amount6To10"

					stStorage = modExtensionMethods.ToEuroStringFormat(CDbl(d6To10Amount))
					formulaField.Text = FormatReportValue(stStorage)


				Case "Amount11To15"

					stStorage = modExtensionMethods.ToEuroStringFormat(CDbl(d11To15Amount))
					formulaField.Text = FormatReportValue(stStorage)


				Case "Amount16Plus"

					stStorage = modExtensionMethods.ToEuroStringFormat(CDbl(d16PlusAmount))
					formulaField.Text = FormatReportValue(stStorage)


				Case "PolicyTerm"

					formulaField.Text = FormatReportValue(GFV_Calculator.iPolicyTerm.ToString)

				' For Both, the loaded monthly benefit is annualised: a monthly 500 gives 6000.
				' Every other offer prints dCIbenefit unchanged.
				Case "CISumAssured"

					Select Case quote.Input.CalculationOffer
						Case OfferOptions.Both
							stStorage = modExtensionMethods.ToEuroStringFormat(CDbl(quote.Output.LoadMonthlyBenefit * 12))
						Case Else
							stStorage = modExtensionMethods.ToEuroStringFormat(CDbl(GFV_Calculator.dCIbenefit))
					End Select
					formulaField.Text = FormatReportValue(stStorage)

				Case "AnnFreqPremium"

					stStorage = modExtensionMethods.ToEuroStringFormat(CDbl(GFV_Calculator.dAnnLoadFreqPremium))
					formulaField.Text = FormatReportValue(stStorage)


				Case "AnnLoadFreqPremium"

					stStorage = modExtensionMethods.ToEuroStringFormat(CDbl(GFV_Calculator.dAnnLoadFreqPremium))
					formulaField.Text = FormatReportValue(stStorage)

				Case "MonthlyAdminFee"

					stStorage = modExtensionMethods.ToEuroStringFormat(CDbl(GFV_Calculator.MonthlyAdminFee))
					formulaField.Text = FormatReportValue(stStorage)

				Case "ReportLayout"

					formulaField.Text = FormatReportValue(printOptions.ReportLayout.ToString)

				Case "AdminFee"

					stStorage = modExtensionMethods.ToEuroStringFormat(CDbl(GFV_Calculator.AdminFee))
					formulaField.Text = FormatReportValue(stStorage)

				Case "ReportOption"

					' Prints the numeric value of the CalculationOffer enum, not its name.
					formulaField.Text = FormatReportValue(CStr(CInt(quote.Input.CalculationOffer)))

				Case "ClientName"

					formulaField.Text = FormatReportValue(modUtils.GetClientFullName(quote.Input.PolicyOwner))

				Case "InsuredName"

					formulaField.Text = FormatReportValue(modUtils.GetClientFullName(quote.Input.LifeAssured))

				Case "COBE"

					formulaField.Text = FormatReportValue(GFV_Calculator.GetCOBE())

				Case "Gender"

					formulaField.Text = FormatReportValue(modUtils.GetGenderString(modExtensionMethods.ToInt32(quote.Input.LifeAssured.Gender)))

				' A missing birth date prints the NotSpecified text instead of failing.
				Case "DOB"

					If quote.Input.LifeAssured.DateOfBirth.HasValue Then
						formulaField.Text = FormatReportDateValue(quote.Input.LifeAssured.DateOfBirth.Value)
					Else
						formulaField.Text = FormatReportValue(Resources.ReportStrings.NotSpecified)
					End If

				Case "EntryAge"

					formulaField.Text = FormatReportValue(quote.Input.AgeAtCommencement.ToString())


				Case "Smoker"


					If quote.Input.LifeAssured.IsNonSmoker Then
						formulaField.Text = FormatReportValue(Resources.ReportStrings.NonSmokerString)
					Else
						formulaField.Text = FormatReportValue(Resources.ReportStrings.SmokerString)
					End If

				Case "Occupation"

					formulaField.Text = FormatReportValue(quote.Input.LifeAssured.OccupationDetails.Occupation)


				Case "OccupationClass"

					formulaField.Text = FormatReportValue(OccupationGroup(quote.Input.LifeAssured.OccupationDetails.OccupationGroup))


				Case "CommDate"

					' Reading .Value requires the policy start date to be set.
					formulaField.Text = FormatReportDateValue(quote.Input.PolicyStartDate.Value)

				Case "CommDate2"
					formulaField.Text = FormatReportDateValue(quote.Input.PolicyStartDate.Value)


				Case "MaturityAge"

					formulaField.Text = FormatReportValue(quote.Input.RetirementAge.ToString())

				' Begins at the life assured's birthday in the RetirementAge year. The branches
				' below then replace the day with the policy start day. The anniversary is held as
				' a string and parsed back with CDate, so both conversions use the current
				' culture.
				Case "MaturityAgeDate"

					stStorage = CStr(quote.Input.LifeAssured.DateOfBirth.Value.AddYears(Convert.ToInt32(quote.Input.RetirementAge)))
					Dim blLast30days As Boolean
					blLast30days = True

					' blLast30days is always True, so each comparison just tests its condition.
					' When the birth day is on or before the start day, the anniversary month and
					' year are kept. When it is later, the date moves to the following month, so a
					' birth day of 20 in March with a start day of 5 becomes day 5 of April.
					If (blLast30days = (CDate(quote.Input.LifeAssured.DateOfBirth).Day = CDate(quote.Input.PolicyStartDate).Day)) Then

						Dim iDay% = CDate(quote.Input.PolicyStartDate).Day
						Dim iMonth% = CDate(stStorage).Month
						Dim iYear% = CDate(stStorage).Year

						stStorage = RepairDate(iDay, iMonth, iYear)

					Else
						If (blLast30days = (CDate(quote.Input.LifeAssured.DateOfBirth).Day < CDate(quote.Input.PolicyStartDate).Day)) Then

							Dim iDay% = CDate(quote.Input.PolicyStartDate).Day
							Dim iMonth% = Month(CDate(stStorage))
							Dim iYear% = Year(CDate(stStorage))

							stStorage = RepairDate(iDay, iMonth, iYear)

						Else
							If (blLast30days = (CDate(quote.Input.LifeAssured.DateOfBirth).Day > CDate(quote.Input.PolicyStartDate).Day)) Then

								' A December anniversary rolls over to January of the next year
								' instead of producing month 13.
								If (Month(CDate(stStorage)) < 12) Then

									Dim iDay% = CDate(quote.Input.PolicyStartDate).Day
									Dim iMonth% = CDate(stStorage).Month + 1
									Dim iYear% = CDate(stStorage).Year

									stStorage = RepairDate(iDay, iMonth, iYear)

								Else

									Dim iDay% = CDate(quote.Input.PolicyStartDate).Day
									Dim iMonth% = Convert.ToInt32("01")
									Dim iYear% = Year(CDate(stStorage)) + 1

									stStorage = RepairDate(iDay, iMonth, iYear)

								End If

							End If
						End If
					End If

					formulaField.Text = FormatReportDateValue(stStorage)

				' The code counts six-month steps, so code 2 prints "12" followed by the Months
				' resource. Code 0 prints a fixed German literal, and DefPeriod2 always uses a
				' fixed suffix.
				Case "DeferredPeriod"

					If quote.Input.DeferredPeriodCode = 0 Then
						formulaField.Text = FormatReportValue("0 Monate")
					Else
						formulaField.Text = FormatReportValue(CStr(quote.Input.DeferredPeriodCode * 6) & " " & Resources.ReportStrings.Months)
					End If

				Case "DefPeriod2"
					formulaField.Text = FormatReportValue(CStr(quote.Input.DeferredPeriodCode * 6) & " Monaten")

				' Any nonzero escalation value prints the Percent1 text. Only 0 prints NotAgreed.
				Case "IndexPercent"

					formulaField.Text = FormatReportValue(PostIndexation(modExtensionMethods.ToInt32(quote.Input.PostClaimEscalation)))


				Case "PreIndexPercent"

					formulaField.Text = FormatReportValue(PreIndexation(quote.Input.PreClaimIndexationCode))

				' The calculator's frequency is turned into an index through GetFrequencyID before
				' the text lookup.
				Case "Premium"

					formulaField.Text = FormatReportValue(Resources.ModResourceStrings.GetFrequencyText(GetFrequencyID(GFV_Calculator.iFrequency)))


				Case "ShowBroker"

					If printOptions.PrintBroker Then

						stStorage = Resources.ReportStrings.Yes

						formulaField.Text = FormatReportValue(stStorage)

					Else
						formulaField.Text = FormatReportValue("")
					End If


				Case "BrokerageName"

					formulaField.Text = FormatReportValue(broker.CompanyLine1)

				Case "BrokerName"

					formulaField.Text = FormatReportValue(GetBrokerFullName(broker))


				Case "Address1"

					formulaField.Text = FormatReportValue(GetBrokerStreetAddressLine(broker))


				' Postcode and town are joined with a single space, even when either one is empty.
				Case "Address2"

					stStorage = broker.PostCode & " " & broker.Town

					formulaField.Text = FormatReportValue(stStorage)


				Case "TelNumber"

					formulaField.Text = FormatReportValue(broker.Telephone)


				Case "FaxNo"

					formulaField.Text = FormatReportValue(broker.Telefax)


				Case "Email"

					formulaField.Text = FormatReportValue(broker.Email)


				Case "APP_VER"

					formulaField.Text = FormatReportValue(GetPrintEngineVersion())

				Case "PremiumEndDate"

					formulaField.Text = FormatReportDateValue(quote.Input.PremiumPaymentEndDate)


				Case "PolicyEndDate"

					formulaField.Text = FormatReportDateValue(quote.Input.PolicyEndDate)

				' The lifelong text is written as an already quoted literal directly, not through
				' FormatReportValue. Otherwise it prints the retirement age followed by ".
				' Geburtstag".
				Case "Leistungsdauer"

					If quote.Input.LifeLongCover Then
						formulaField.Text = "'Lebenslange Leistungsdauer'"
					Else
						formulaField.Text = FormatReportValue(quote.Input.RetirementAge.ToString & ". Geburtstag")
					End If

				Case "LLCover"

					If quote.Input.LifeLongCover Then
						formulaField.Text = FormatReportValue("Y")
					Else
						formulaField.Text = FormatReportValue("N")
					End If

				' Any product type other than grp_fin_Value prints GFP.
				Case "Product"
					If GFV_Calculator.ProductType = mdlEnumerators.GF_Types.grp_fin_Value Then
						formulaField.Text = FormatReportValue("GFV")
					Else
						formulaField.Text = FormatReportValue("GFP")
					End If


			End Select

		Next


		' The premium fields depend on the offer. Bid uses dFreqPremium, Load uses
		' dLoadFreqPremium and Both uses dFreqPremiumLoad. TotalInitalCosts is computed from the
		' same premium shown as GrossPrem. Any other offer leaves these four fields as the report
		' defines them.
		Select Case quote.Input.CalculationOffer


			Case OfferOptions.Bid

				formulaFields("GrossPrem").Text = FormatReportValue(modExtensionMethods.ToEuroStringFormat(CDbl(GFV_Calculator.dFreqPremium)))
				formulaFields("BenefitPerMth").Text = FormatReportValue(modExtensionMethods.ToEuroStringFormat(CDbl(GFV_Calculator.dMonthlyBenefit)))
				formulaFields("AnnualPrem").Text = FormatReportValue(modExtensionMethods.ToEuroStringFormat(CDbl(GFV_Calculator.dAnnFreqPremium)))
				stStorage = modExtensionMethods.ToEuroStringFormat(CDbl(GFV_Calculator.InitialCosts(GFV_Calculator.dFreqPremium)))
				formulaFields("TotalInitalCosts").Text = FormatReportValue(stStorage)

			Case OfferOptions.Load

				formulaFields("GrossPrem").Text = FormatReportValue(modExtensionMethods.ToEuroStringFormat(CDbl(GFV_Calculator.dLoadFreqPremium)))
				formulaFields("BenefitPerMth").Text = FormatReportValue(modExtensionMethods.ToEuroStringFormat(CDbl(GFV_Calculator.dMonthlyBenefit)))
				formulaFields("AnnualPrem").Text = FormatReportValue(modExtensionMethods.ToEuroStringFormat(CDbl(GFV_Calculator.dAnnLoadFreqPremium)))
				stStorage = modExtensionMethods.ToEuroStringFormat(CDbl(GFV_Calculator.InitialCosts(GFV_Calculator.dLoadFreqPremium)))
				formulaFields("TotalInitalCosts").Text = FormatReportValue(stStorage)


			Case OfferOptions.Both

				formulaFields("GrossPrem").Text = FormatReportValue(modExtensionMethods.ToEuroStringFormat(CDbl(GFV_Calculator.dFreqPremiumLoad)))
				formulaFields("BenefitPerMth").Text = FormatReportValue(modExtensionMethods.ToEuroStringFormat(CDbl(GFV_Calculator.dLoadMonthlyBenefit)))
				formulaFields("AnnualPrem").Text = FormatReportValue(modExtensionMethods.ToEuroStringFormat(CDbl(GFV_Calculator.dFreqPremiumLoadAnn)))
				stStorage = modExtensionMethods.ToEuroStringFormat(CDbl(GFV_Calculator.InitialCosts(GFV_Calculator.dFreqPremiumLoad)))
				formulaFields("TotalInitalCosts").Text = FormatReportValue(stStorage)


		End Select

	End Sub


	''' <summary>
	''' Maps 1, 3, 6 and 12 to 0, 1, 2 and 3. Any other value returns the Integer default 0, the
	''' same as code 1.
	''' </summary>
	Private Shared Function GetFrequencyID(ByVal frequencyCode As Decimal) As Integer
		Select Case frequencyCode
			Case 1
				GetFrequencyID = 0
			Case 3
				GetFrequencyID = 1
			Case 6
				GetFrequencyID = 2
			Case 12
				GetFrequencyID = 3
		End Select
	End Function


	''' <summary>
	''' Only the distinction between zero and nonzero matters here. Every nonzero code prints the
	''' same Percent3 text.
	''' </summary>
	Private Shared Function PreIndexation(ByVal indexationCode As Integer) As String

		Dim Output As String = String.Empty

		If indexationCode = 0 Then
			Output = Resources.ReportStrings.NotAgreed
		Else
			Output = Resources.ReportStrings.Percent3
		End If

		PreIndexation = Output

	End Function

	Private Shared Function PostIndexation(ByVal indexationCode As Integer) As String

		Dim Output As String = String.Empty

		If indexationCode = 0 Then
			Output = Resources.ReportStrings.NotAgreed
		Else
			Output = Resources.ReportStrings.Percent1
		End If

		PostIndexation = Output

	End Function

	''' <summary>
	''' Codes 1, 2 and 3 map to A, B and A+. Any other code prints an empty string.
	''' </summary>
	Private Shared Function OccupationGroup(ByVal occGroupCode As Integer) As String

		Dim Output As String = String.Empty

		Select Case occGroupCode
			Case 1
				Output = "A"
			Case 2
				Output = "B"
			Case 3
				Output = "A+"
		End Select

		OccupationGroup = Output

	End Function

End Class

End Namespace
