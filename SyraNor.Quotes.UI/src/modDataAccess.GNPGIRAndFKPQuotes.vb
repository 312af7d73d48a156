' Saves and loads quote records for three products in an OLE DB database: GNP in the GENPrivate
' table, GIR in GarantieInvestmentRente, and FKP in FlexiblerKapitalplan. Each save method first
' stores the clients and the shared quote reference through other modDataAccess methods. It then
' fills a column-to-value StringDictionary and turns it into an INSERT or an UPDATE keyed on
' QuoteRef, chosen by whether QuoteRef was zero on entry. The GNP and GIR load methods read one
' product row into a new input object and close the reader and the shared DataConn. Only after
' that do they fetch the quote reference data and the two clients. GNP and FKP also store a fund
' list, and GNP keeps a linked BUBenefit row as well.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Calculations
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Products
Imports SyraNor.Quotes.QuariNia.Products.GNP
Imports SyraNor.Quotes.QuariNia.Products.GIR
Imports SyraNor.Quotes.QuariNia.Products.FKP
Imports SyraNor.Quotes.QuariNia.Benefits
Imports SyraNor.Quotes.QuariNia.Interfaces.DomainServices
Imports SyraNor.Quotes.QuariNia.Interfaces.Repositories
Imports SyraNor.Quotes.QuariNia.Monitors
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Calculations.Reader

Imports System.Data.Common

Imports SyraNor.Quotes.DataAccess


Partial Module modDataAccess

#Region " GENP "

    ''' <summary>
    ''' Saves a GNP quote in this order: clients, quote reference, fund rows, optional BUBenefit
    ''' row, and then the GENPrivate row itself.
    ''' </summary>
    Public Sub GNP_QuoteSave(ByVal quoteInput As GNP_Input)

        Dim insertNewQuote As Boolean
        ' This flag is taken before QuoteRefSave runs, so the insert-or-update choice depends on
        ' the QuoteRef the caller passed in; zero means the quote has never been stored.
        insertNewQuote = quoteInput.QuoteRef = 0

        '2013
        quoteInput.LifeAssured.IsOccupationDetailsRequired = quoteInput.BUBenefit.HasBenefit Or quoteInput.WOPBenefit.HasBenefit
        '2013-end

        ' Save QuoteRef and ClientRef
        ClientsSave(quoteInput.PolicyOwner, quoteInput.LifeAssured, Nothing)
        ' QuoteRefSave runs before any field is gathered, so the QuoteRef value added to the new
        ' row is the one read after this call.
        QuoteRefSave(quoteInput)

        ' Save QuoteDetails
        Dim fieldValues As New System.Collections.Specialized.StringDictionary

        If insertNewQuote Then
            ' QuoteRef is written as a column only for a new row; on update it appears only in the
            ' WHERE clause, so the key is never rewritten.
            OleDbUtils.AddFieldValue("QuoteRef", quoteInput.QuoteRef, fieldValues)
        End If


        ' Each call pairs a GENPrivate column name with a quote property. The column names differ
        ' from the property names, and GNP_QuoteGet reads these same columns back, so renaming a
        ' column means changing both methods.
        OleDbUtils.AddFieldValue("GuaranteePeriod", quoteInput.GuaranteedPeriod, fieldValues)
        OleDbUtils.AddFieldValue("WOPPerc", quoteInput.WOPBenefit.PercentAdd, fieldValues)
        OleDbUtils.AddFieldValue("QuoteOption", quoteInput.PremiumType, fieldValues)
        OleDbUtils.AddFieldValue("CalcBasedOnOption", quoteInput.CalculationBasis, fieldValues)
        OleDbUtils.AddFieldValue("CalcBasedOnValueRet", quoteInput.CalculationBasisAmount, fieldValues)
        OleDbUtils.AddFieldValue("PremiumPayFreq", quoteInput.PremiumFrequency, fieldValues)
        OleDbUtils.AddFieldValue("CommissionSacrifice", quoteInput.BrokerCommissionCode, fieldValues)
        OleDbUtils.AddFieldValue("SinglePremiumValue", quoteInput.SinglePremium, fieldValues)
        OleDbUtils.AddFieldValue("SelectedOption", quoteInput.DurationCode, fieldValues)
        OleDbUtils.AddFieldValue("InsurancePeriodValue", quoteInput.RetirementAgeOrTerm, fieldValues)
        OleDbUtils.AddFieldValue("TopUpCheck", quoteInput.SinglePremiumTopUp, fieldValues)
        OleDbUtils.AddFieldValue("ShortPremiumPayCheck", quoteInput.ShortPaymentTermCheck, fieldValues)
        OleDbUtils.AddFieldValue("ShortPremPeriod", quoteInput.ShortenedPremiumPaymentTerm, fieldValues)
        OleDbUtils.AddFieldValue("IllustrationOption", quoteInput.FundGrowthGroupText, fieldValues)
        OleDbUtils.AddFieldValue("IllustrationValue", quoteInput.FundGrowthRateText, fieldValues)
        OleDbUtils.AddFieldValue("DynamicRate", quoteInput.IndexationRate, fieldValues)
        OleDbUtils.AddFieldValue("InflationValue", quoteInput.InflationRate, fieldValues)
        OleDbUtils.AddFieldValue("PaymentOnDeath", quoteInput.LifeCoverBenefit.SumAssured, fieldValues)

        ' ContributionRelease holds the WOP benefit's HasBenefit flag, and GNP_QuoteGet reads it
        ' back with ReadAsBoolean.
        OleDbUtils.AddFieldValue("ContributionRelease", quoteInput.WOPBenefit.HasBenefit, fieldValues)
        OleDbUtils.AddFieldValue("WOPIndexation", quoteInput.WOPBenefit.IndexationRate, fieldValues)
        OleDbUtils.AddFieldValue("EUSecurity", quoteInput.DisabilityBenefit.SumAssured, fieldValues)
        OleDbUtils.AddFieldValue("DurationEUSecurity", quoteInput.DisabilityBenefit.Term, fieldValues)


        OleDbUtils.AddFieldValue("PerMilleYearsLF", quoteInput.LifeCoverBenefit.PerMilleDur, fieldValues)
        OleDbUtils.AddFieldValue("CoverPercentageLF", quoteInput.LifeCoverBenefit.PercentAdd, fieldValues)
        OleDbUtils.AddFieldValue("PerMilleLF", quoteInput.LifeCoverBenefit.PerMilleAdd, fieldValues)
        OleDbUtils.AddFieldValue("PerMilleYearsDis", quoteInput.DisabilityBenefit.PerMilleDur, fieldValues)
        OleDbUtils.AddFieldValue("CoverPercentageDis", quoteInput.DisabilityBenefit.PercentAdd, fieldValues)
        OleDbUtils.AddFieldValue("PerMilleDis", quoteInput.DisabilityBenefit.PerMilleAdd, fieldValues)
        OleDbUtils.AddFieldValue("HasCI", quoteInput.CriticalIllnessBenefit.HasBenefit, fieldValues)
        OleDbUtils.AddFieldValue("PerMilleYearsCI", quoteInput.CriticalIllnessBenefit.PerMilleDur, fieldValues)
        OleDbUtils.AddFieldValue("CoverPercentageCI", quoteInput.CriticalIllnessBenefit.PercentAdd, fieldValues)
        OleDbUtils.AddFieldValue("PerMilleCI", quoteInput.CriticalIllnessBenefit.PerMilleAdd, fieldValues)

        OleDbUtils.AddFieldValue("FENTATIAFundPercentage", quoteInput.FENTATIAFundPercentage, fieldValues) ' GNP-HAT316
        OleDbUtils.AddFieldValue("FundGrowthRateType", quoteInput.FundGrowthRateType, fieldValues)
        ' Only the Value of FundSelection is stored; GNP_QuoteGet rebuilds it by casting the
        ' stored integer to the FundSelection enum.
        OleDbUtils.AddFieldValue("FundSelection", quoteInput.FundSelection.Value, fieldValues)

        ' On a new quote with an empty fund list SaveFunds is not called. On an existing quote it
        ' is always called, so the stored fund rows follow the current list.
        If quoteInput.Funds.Count > 0 OrElse Not insertNewQuote Then
            ' Fund rows are written before the GENPrivate row, so on a new quote they are keyed by
            ' the reference that QuoteRefSave just handled.
            SaveFunds(quoteInput.QuoteRef, quoteInput.Funds)
        End If

        ' Save QuoteInput object details here...
        Dim sql As String
        ' On insert, a BUBenefit row is created only when the benefit is present, and its new ID
        ' is linked through BUBenefitId; otherwise the column is left out of the insert.
        If insertNewQuote Then

            'Business Unit
            If quoteInput.BUBenefit.HasBenefit Then
                Dim newBUBenefitID As Int32
                ' Insert_BUBenefit returns the ID of the row it created, which becomes the foreign
                ' key stored in GENPrivate.
                newBUBenefitID = Insert_BUBenefit(quoteInput.BUBenefit)
                OleDbUtils.AddFieldValue("BUBenefitId", newBUBenefitID, fieldValues)
            End If

            sql = OleDbUtils.GetInsertSql("GENPrivate", fieldValues)
        Else

            ' The update path has three cases. A present benefit with ID > 0 is updated in place
            ' and BUBenefitId is left unchanged. A present benefit with ID 0 gets a new row and is
            ' linked to it. An absent benefit has BUBenefitId set to null.
            If quoteInput.BUBenefit.HasBenefit Then
                If quoteInput.BUBenefit.ID > 0 Then
                    Update_BUBenefit(quoteInput.BUBenefit)
                Else
                    Dim newBUBenefitID As Int32
                    newBUBenefitID = Insert_BUBenefit(quoteInput.BUBenefit)
                    OleDbUtils.AddFieldValue("BUBenefitId", newBUBenefitID, fieldValues)
                End If
            Else
                ' Writing null unlinks the quote from any earlier BUBenefit row; GNP_QuoteGet's
                ' outer join then finds no benefit columns.
                OleDbUtils.AddNullFieldValue("BUBenefitId", fieldValues)
            End If

            ' The same QuoteRef identifies the row in GENPrivate and in the quote reference data
            ' saved above.
            Dim whereClause As String = " WHERE [QuoteRef] = " & quoteInput.QuoteRef.ToString
            sql = OleDbUtils.GetUpdateSql("GENPrivate", fieldValues, whereClause)
        End If
        ' The insert or update runs only after the funds and the BUBenefit row have been saved.
        OleDbUtils.ExecuteNonQuery(DataConn, sql)

    End Sub

    ''' <summary>
    ''' Returns Nothing when GENPrivate has no row for the id; otherwise returns a fully filled
    ''' quote, including funds, BU benefit, quote reference data and both clients.
    ''' </summary>
    Public Function GNP_QuoteGet(ByVal quoteId As Integer) As GNP_Input

        Dim quote As GNP_Input = Nothing

        ' The LEFT OUTER JOIN still returns the quote when BuBenefitId is null, with the BUBenefit
        ' columns empty, so GetBUBenefit can read both cases from the same row.
        Dim sql As String = "SELECT * FROM [GENPrivate] AS G LEFT OUTER JOIN BUBenefit B ON G.BuBenefitId = B.ID WHERE QuoteRef = " + quoteId.ToString
        Dim dr As OleDbDataReader = OleDbUtils.ExecuteReader(DataConn, sql)

        Try
        If dr.HasRows Then
            ' Only the first row is read; QuoteRef is expected to match at most one GENPrivate
            ' row.
            If dr.Read Then
                quote = New GNP_Input

                quote.GuaranteedPeriod = OleDbUtils.ReadAsInt32(dr("GuaranteePeriod"))
                quote.WOPBenefit.PercentAdd = OleDbUtils.ReadAsInt32(dr("WOPPerc"))
                ' PremiumType and CalculationBasis are set through SetValue rather than assigned,
                ' matching how the save method passes them whole to AddFieldValue.
                quote.PremiumType.SetValue(OleDbUtils.ReadAsInt32(dr("QuoteOption")))
                quote.CalculationBasis.SetValue(OleDbUtils.ReadAsInt32(dr("CalcBasedOnOption")))
                quote.CalculationBasisAmount = OleDbUtils.ReadAsDecimal(dr("CalcBasedOnValueRet"))
                quote.PremiumFrequency = OleDbUtils.ReadAsInt32(dr("PremiumPayFreq"))
                ' The stored commission number is mapped back to a commission type; the save
                ' methods write BrokerCommissionCode directly.
                quote.BrokerCommissionCode = ConvertCommissionNumberToCommissionType(OleDbUtils.ReadAsInt32(dr("CommissionSacrifice")))
                quote.SinglePremium = OleDbUtils.ReadAsDecimal(dr("SinglePremiumValue"))
                quote.DurationCode = OleDbUtils.ReadAsInt32(dr("SelectedOption"))
                quote.RetirementAgeOrTerm = OleDbUtils.ReadAsInt32(dr("InsurancePeriodValue"))
                quote.SinglePremiumTopUp = OleDbUtils.ReadAsInt32(dr("TopUpCheck"))
                quote.ShortPaymentTermCheck = OleDbUtils.ReadAsInt32(dr("ShortPremiumPayCheck"))
                quote.ShortenedPremiumPaymentTerm = OleDbUtils.ReadAsInt32(dr("ShortPremPeriod"))
                quote.FundGrowthGroupText = OleDbUtils.ReadAsString(dr("IllustrationOption"))
                quote.FundGrowthRateText = OleDbUtils.ReadAsString(dr("IllustrationValue"))
                quote.IndexationRate = OleDbUtils.ReadAsString(dr("DynamicRate"))
                quote.InflationRate = OleDbUtils.ReadAsString(dr("InflationValue"))
                quote.LifeCoverBenefit.SumAssured = OleDbUtils.ReadAsDecimal(dr("PaymentOnDeath"))
                quote.WOPBenefit.HasBenefit = OleDbUtils.ReadAsBoolean(dr("ContributionRelease"))
                ' The stored integer is cast straight to WOPIndexation, so it must be one of that
                ' enum's values.
                quote.WOPBenefit.IndexationRate = CType(OleDbUtils.ReadAsInt32(dr("WOPIndexation")), WOPIndexation)
                quote.DisabilityBenefit.SumAssured = OleDbUtils.ReadAsDecimal(dr("EUSecurity"))
                quote.DisabilityBenefit.Term = OleDbUtils.ReadAsInt32(dr("DurationEUSecurity"))
                quote.LifeCoverBenefit.PerMilleDur = OleDbUtils.ReadAsInt32(dr("PerMilleYearsLF"))
                quote.LifeCoverBenefit.PercentAdd = OleDbUtils.ReadAsInt32(dr("CoverPercentageLF"))
                quote.LifeCoverBenefit.PerMilleAdd = OleDbUtils.ReadAsInt32(dr("PerMilleLF"))
                quote.DisabilityBenefit.PerMilleDur = OleDbUtils.ReadAsInt32(dr("PerMilleYearsDis"))
                quote.DisabilityBenefit.PercentAdd = OleDbUtils.ReadAsInt32(dr("CoverPercentageDis"))
                quote.DisabilityBenefit.PerMilleAdd = OleDbUtils.ReadAsInt32(dr("PerMilleDis"))
                quote.CriticalIllnessBenefit.HasBenefit = OleDbUtils.ReadAsBoolean(dr("HasCI"))
                quote.CriticalIllnessBenefit.PerMilleDur = OleDbUtils.ReadAsInt32(dr("PerMilleYearsCI"))
                quote.CriticalIllnessBenefit.PercentAdd = OleDbUtils.ReadAsInt32(dr("CoverPercentageCI"))
                quote.CriticalIllnessBenefit.PerMilleAdd = OleDbUtils.ReadAsInt32(dr("PerMilleCI"))
                quote.FENTATIAFundPercentage = OleDbUtils.ReadAsInt32(dr("FENTATIAFundPercentage")) ' GNP-HAT316

                ' BUBenefitId comes from the GENPrivate side of the join. GNP_QuoteSave later uses
                ' this ID to choose between updating the benefit row and inserting a new one.
                quote.BUBenefit.ID = OleDbUtils.ReadAsInt32(dr("BUBenefitId"))
                ' GetBUBenefit fills the benefit from the joined BUBenefit columns of the current
                ' row.
                GetBUBenefit(quote.BUBenefit, dr)

                quote.FundSelection = CType(OleDbUtils.ReadAsInt32(dr("FundSelection")), QuariNia.Products.GNP.FundSelection)

                ' GetFunds runs its own query while this reader is still open, before the Finally
                ' block closes DataConn.
                quote.Funds = GetFunds(quoteId)
                quote.FundGrowthRateType = OleDbUtils.ReadAsInt32(dr("FundGrowthRateType"))

            End If
        End If
        Finally
        ' The reader and the shared connection are closed even if reading a column throws, and
        ' before the follow-up lookups below run.
        dr.Close()
        DataConn.Close()
        End Try

        If quote IsNot Nothing Then
            ' QuoteRefGet fills the shared quote reference fields, including the ClientId used on
            ' the next line.
            QuoteRefGet(quoteId, quote)

            Dim clients As List(Of QuariNia.Contacts.Client) = ClientsGet(quote.ClientId)
            ' ClientsGet is expected to return the policy owner at index 0 and the life assured at
            ' index 1, the same order the save methods pass to ClientsSave.
            quote.PolicyOwner = clients(0)
            quote.LifeAssured = clients(1)
        End If

        Return quote
    End Function

#End Region

#Region " GIR "

    ''' <summary>
    ''' Loads a GIR quote from a single table, with no funds or linked benefit; returns Nothing when
    ''' no row matches the id.
    ''' </summary>
    Public Function GIR_QuoteGet(ByVal quoteId As Integer) As GIR_Input

        Dim quote As GIR_Input = Nothing

        Dim sql As String = "SELECT * FROM [GarantieInvestmentRente] WHERE QuoteRef = " + quoteId.ToString
        Dim dr As OleDbDataReader = OleDbUtils.ExecuteReader(DataConn, sql)

		If dr.HasRows Then
			If dr.Read Then
				quote = New GIR_Input

                quote.FundId = OleDbUtils.ReadAsInt32(dr("FundId"))
                ' The DeferralPeriod column holds the quote's retirement date. GIR_QuoteSave
                ' writes it as the text of QuoteRetirementDate.Value, and it is parsed back here
                ' with ReadAsDate.
                quote.QuoteRetirementDate = OleDbUtils.ReadAsDate(dr("DeferralPeriod"))
                quote.Frequency = OleDbUtils.ReadAsInt32(dr("PaymentFreqIndex"))
                quote.FundGrowthGroup = OleDbUtils.ReadAsInt32(dr("illustrationValue"))
                quote.CalculationBasis = OleDbUtils.ReadAsInt32(dr("CalcONIndex"))
                quote.CalculationBasisAmount = OleDbUtils.ReadAsDecimal(dr("Premium"))
                quote.FundGrowthRateType = OleDbUtils.ReadAsInt32(dr("FundGrowthRateType"))
                ' The commission mapping is the same one GNP_QuoteGet uses.
                quote.BrokerCommissionCode = ConvertCommissionNumberToCommissionType(OleDbUtils.ReadAsInt32(dr("CommissionSacrifice")))
                quote.IsTrailer = OleDbUtils.ReadAsBoolean(dr("IsTrailer"))
                ' Sofort is stored as an integer and cast back to eMaturityDateOption.
                quote.Sofort = CType(OleDbUtils.ReadAsInt32(dr("Sofort")), eMaturityDateOption)

            End If
        End If
        ' Both the reader and DataConn are closed here, before QuoteRefGet and ClientsGet run.
        dr.Close()
        DataConn.Close()

        If quote IsNot Nothing Then
            ' The follow-up loading is the same as in GNP_QuoteGet: quote reference data first,
            ' then clients by ClientId.
            QuoteRefGet(quoteId, quote)

            Dim clients As List(Of QuariNia.Contacts.Client) = ClientsGet(quote.ClientId)
            quote.PolicyOwner = clients(0)
            quote.LifeAssured = clients(1)
        End If

        Return quote

    End Function

    ''' <summary>
    ''' Saves a GIR quote in this order: clients, quote reference, then one GarantieInvestmentRente
    ''' row, with no funds or BU benefit.
    ''' </summary>
    Public Sub GIR_QuoteSave(ByVal quoteInput As GIR_Input)

        ' As in the GNP save, a zero QuoteRef on entry selects an insert even though QuoteRefSave
        ' runs afterwards.
        Dim insertNewQuote As Boolean = (quoteInput.QuoteRef = 0)

        ' Save QuoteRef and ClientRef
        ClientsSave(quoteInput.PolicyOwner, quoteInput.LifeAssured, Nothing)

        QuoteRefSave(quoteInput)

        ' Save QuoteDetails
        Dim fieldValues As New System.Collections.Specialized.StringDictionary
        If insertNewQuote Then
            OleDbUtils.AddFieldValue("QuoteRef", quoteInput.QuoteRef, fieldValues)
        End If
        OleDbUtils.AddFieldValue("FundId", quoteInput.FundId, fieldValues)
        ' The date is written as text through ToString on QuoteRetirementDate.Value, so a value
        ' must be present when saving.
        OleDbUtils.AddFieldValue("DeferralPeriod", quoteInput.QuoteRetirementDate.Value.ToString, fieldValues)
        OleDbUtils.AddFieldValue("PaymentFreqIndex", quoteInput.Frequency, fieldValues)
        OleDbUtils.AddFieldValue("illustrationValue", quoteInput.FundGrowthGroup, fieldValues)
        OleDbUtils.AddFieldValue("CalcONIndex", quoteInput.CalculationBasis, fieldValues)
        OleDbUtils.AddFieldValue("Premium", quoteInput.CalculationBasisAmount, fieldValues)
        OleDbUtils.AddFieldValue("CommissionSacrifice", quoteInput.BrokerCommissionCode, fieldValues)
        OleDbUtils.AddFieldValue("IsTrailer", quoteInput.IsTrailer, fieldValues)
        OleDbUtils.AddFieldValue("Sofort", quoteInput.Sofort, fieldValues)
        OleDbUtils.AddFieldValue("FundGrowthRateType", quoteInput.FundGrowthRateType, fieldValues)

        ' Save QuoteInput object details here...
        Dim sql As String
        If insertNewQuote Then
            ' An insert includes QuoteRef because of the check above; an update keeps it only in
            ' the WHERE clause.
            sql = OleDbUtils.GetInsertSql("GarantieInvestmentRente", fieldValues)
        Else
            Dim whereClause As String = " WHERE [QuoteRef] = " & quoteInput.QuoteRef.ToString
            sql = OleDbUtils.GetUpdateSql("GarantieInvestmentRente", fieldValues, whereClause)
        End If
        OleDbUtils.ExecuteNonQuery(DataConn, sql)

    End Sub

#End Region

#Region " FKP "

    ''' <summary>
    ''' Inserts or updates a Quote on the database.
    ''' </summary>
    Public Sub FKP_QuoteSave(ByVal quoteInput As FKP_Input)

        Dim insertNewQuote As Boolean
        ' A zero QuoteRef on entry marks a new FKP quote; the flag is taken before QuoteRefSave.
        insertNewQuote = quoteInput.QuoteRef = 0

        ' Save QuoteRef and ClientRef
        ClientsSave(quoteInput.PolicyOwner, quoteInput.LifeAssured, Nothing)
        QuoteRefSave(quoteInput)

        ' Save QuoteDetails
        Dim quoteID As Int32 = quoteInput.QuoteRef

        ' FKP columns are gathered the same way as in GNP, but with no BUBenefit handling, so the
        ' field list is complete before funds are saved.
        Dim fieldValues As New System.Collections.Specialized.StringDictionary

        If insertNewQuote Then
            OleDbUtils.AddFieldValue("QuoteRef", quoteInput.QuoteRef, fieldValues)
        End If

        ' The RetCalcBasedOnValue column stores the single premium.
        OleDbUtils.AddFieldValue("RetCalcBasedOnValue", quoteInput.SinglePremium, fieldValues)
        OleDbUtils.AddFieldValue("SelectedOption", quoteInput.DurationCode, fieldValues)
        OleDbUtils.AddFieldValue("IllustrationOption", quoteInput.FundGrowthGroupText, fieldValues)
        OleDbUtils.AddFieldValue("IllustrationValue", quoteInput.FundGrowthRateText, fieldValues)
        OleDbUtils.AddFieldValue("CommissionSacrifice", quoteInput.BrokerCommissionCode, fieldValues)
        OleDbUtils.AddFieldValue("GuaranteePeriod", quoteInput.GuaranteedPeriod, fieldValues)
        OleDbUtils.AddFieldValue("InsurancePeriodValue", quoteInput.RetirementAgeOrTerm, fieldValues)
        ' The quote keeps exactly two top-up slots and two partial-surrender slots, each stored as
        ' a month, a year and an amount, with nothing to record a third.
        OleDbUtils.AddFieldValue("TopUpMonth1", quoteInput.TopUpMonth1, fieldValues)
        OleDbUtils.AddFieldValue("TopUpYear1", quoteInput.TopUpYear1, fieldValues)
        OleDbUtils.AddFieldValue("TopUpAmount1", quoteInput.SinglePremiumTopUp1, fieldValues)
        OleDbUtils.AddFieldValue("TopUpMonth2", quoteInput.TopUpMonth2, fieldValues)
        OleDbUtils.AddFieldValue("TopUpYear2", quoteInput.TopUpYear2, fieldValues)
        OleDbUtils.AddFieldValue("TopUpAmount2", quoteInput.SinglePremiumTopUp2, fieldValues)
        OleDbUtils.AddFieldValue("PartialSurrMonth1", quoteInput.PartialSurrMonth1, fieldValues)
        OleDbUtils.AddFieldValue("PartialSurrYear1", quoteInput.PartialSurrYear1, fieldValues)
        OleDbUtils.AddFieldValue("PartialSurrAmount1", quoteInput.SinglePremiumPartSurrender1, fieldValues)
        OleDbUtils.AddFieldValue("PartialSurrMonth2", quoteInput.PartialSurrMonth2, fieldValues)
        OleDbUtils.AddFieldValue("PartialSurrYear2", quoteInput.PartialSurrYear2, fieldValues)
        OleDbUtils.AddFieldValue("PartialSurrAmount2", quoteInput.SinglePremiumPartSurrender2, fieldValues)
        ' The regular income is stored as a frequency, a start month and year, an end month and
        ' year, and an amount.
        OleDbUtils.AddFieldValue("RegIncomeFreq", quoteInput.SinglePremiumRegularIncomeFrequency, fieldValues)
        OleDbUtils.AddFieldValue("RegIncomeBeginMonth", quoteInput.RegIncomeBeginMonth, fieldValues)
        OleDbUtils.AddFieldValue("RegIncomeBeginYear", quoteInput.RegIncomeBeginYear, fieldValues)
        OleDbUtils.AddFieldValue("RegIncomeEndMonth", quoteInput.RegIncomeEndMonth, fieldValues)
        OleDbUtils.AddFieldValue("RegIncomeEndYear", quoteInput.RegIncomeEndYear, fieldValues)
        OleDbUtils.AddFieldValue("RegIncomeAmount", quoteInput.SinglePremiumRegularIncome, fieldValues)
        ' As in the GNP save, FundSelection is stored through its Value.
        OleDbUtils.AddFieldValue("FundSelection", quoteInput.FundSelection.Value, fieldValues)
        OleDbUtils.AddFieldValue("FundGrowthRateType", quoteInput.FundGrowthRateType, fieldValues)

        ' The fund rule matches GNP. An existing quote always has its funds saved, even when the
        ' list is empty, so removed funds take effect. A new quote with no funds skips the call.
        If quoteInput.Funds.Count > 0 OrElse Not insertNewQuote Then
            SaveFunds(quoteInput.QuoteRef, quoteInput.Funds)
        End If

        ' Save QuoteInput object details here...
        Dim sql As String
        If insertNewQuote Then
            sql = OleDbUtils.GetInsertSql("FlexiblerKapitalplan", fieldValues)
        Else
            ' quoteID was copied after QuoteRefSave, so the WHERE clause uses the same reference
            ' the insert branch would write.
            Dim whereClause As String = " WHERE [QuoteRef] = " & quoteID.ToString
            sql = OleDbUtils.GetUpdateSql("FlexiblerKapitalplan", fieldValues, whereClause)
        End If
        OleDbUtils.ExecuteNonQuery(DataConn, sql)
    End Sub

#End Region

End Module
