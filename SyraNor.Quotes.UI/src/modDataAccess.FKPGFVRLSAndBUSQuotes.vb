' Loads and saves product quotes for FKP, GFV, RLS and BUS in an OleDb database, and loads the GFV
' occupation list from a separate resource connection. Each Get reads one row from a product table
' by QuoteRef and copies its columns onto a product input object. It closes the reader and
' DataConn, then fills the shared reference data with QuoteRefGet and attaches clients by
' position. Each Save stores clients first, then the quote reference, then writes the product
' columns. It builds a StringDictionary of column values and hands it to GetInsertSql or
' GetUpdateSql, depending on whether QuoteRef was 0 on entry.
Option Strict On
Imports System.Collections.Specialized
Imports System.Data.OleDb
Imports System.Reflection
Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.VALBERELDataAccess
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Products
Imports SyraNor.Quotes.QuariNia.Products.BUS
Imports SyraNor.Quotes.QuariNia.Products.CareTrustee
Imports SyraNor.Quotes.QuariNia.Products.FKP
Imports SyraNor.Quotes.QuariNia.Products.GFV
Imports SyraNor.Quotes.QuariNia.Products.RLS
Imports SyraNor.Quotes.DataAccess
Imports SyraNor.Quotes.UI.Products.GFV
Imports SyraNor.Quotes.DataAccess.OleDbUtils

Partial Module modDataAccess

#Region "FKP"

    ''' <summary>
    ''' Returns Nothing when no row matches quoteId. Otherwise it returns a fully populated
    ''' FKP_Input, including funds and the two clients.
    ''' </summary>
    Public Function FKP_QuoteGet(quoteId As Integer) As FKP_Input

        Dim quote As FKP_Input = Nothing
        ' quoteId is an Integer, so its ToString yields only digits and optional sign before it is
        ' concatenated into the SQL text.
        Dim reader As OleDbDataReader = ExecuteReader(DataConn, "SELECT * FROM [FlexiblerKapitalplan] WHERE QuoteRef = " & quoteId.ToString())

        ' The Try/Finally closes the reader and DataConn even if a column read, conversion or
        ' GetFunds throws part way through the mapping.
        Try
        ' AndAlso stops Read from running when there are no rows; only the first matching row is
        ' mapped, and any further rows are ignored.
        If reader.HasRows AndAlso reader.Read() Then
            quote = New FKP_Input
            quote.SinglePremium = ReadAsDecimal(reader("RetCalcBasedOnValue"))
            quote.DurationCode = ReadAsInt32(reader("SelectedOption"))
            quote.FundGrowthGroupText = ReadAsString(reader("IllustrationOption"))
            quote.FundGrowthRateText = ReadAsString(reader("IllustrationValue"))
            ' The column holds a plain number, which ConvertCommissionNumberToCommissionType maps
            ' back to the commission type; the GFV save writes it with CInt of that type.
            quote.BrokerCommissionCode = ConvertCommissionNumberToCommissionType(
                ReadAsInt32(reader("CommissionSacrifice")))
            quote.GuaranteedPeriod = ReadAsInt32(reader("GuaranteePeriod"))
            quote.RetirementAgeOrTerm = ReadAsInt32(reader("InsurancePeriodValue"))
            quote.TopUpMonth1 = ReadAsInt32(reader("TopUpMonth1"))
            quote.TopUpYear1 = ReadAsInt32(reader("TopUpYear1"))
            quote.SinglePremiumTopUp1 = ReadAsDecimal(reader("TopUpAmount1"))
            quote.TopUpMonth2 = ReadAsInt32(reader("TopUpMonth2"))
            quote.TopUpYear2 = ReadAsInt32(reader("TopUpYear2"))
            quote.SinglePremiumTopUp2 = ReadAsDecimal(reader("TopUpAmount2"))
            quote.PartialSurrMonth1 = ReadAsInt32(reader("PartialSurrMonth1"))
            quote.PartialSurrYear1 = ReadAsInt32(reader("PartialSurrYear1"))
            quote.SinglePremiumPartSurrender1 = ReadAsDecimal(reader("PartialSurrAmount1"))
            quote.PartialSurrMonth2 = ReadAsInt32(reader("PartialSurrMonth2"))
            quote.PartialSurrYear2 = ReadAsInt32(reader("PartialSurrYear2"))
            quote.SinglePremiumPartSurrender2 = ReadAsDecimal(reader("PartialSurrAmount2"))
            quote.SinglePremiumRegularIncomeFrequency = ReadAsInt32(reader("RegIncomeFreq"))
            quote.RegIncomeBeginMonth = ReadAsInt32(reader("RegIncomeBeginMonth"))
            quote.RegIncomeBeginYear = ReadAsInt32(reader("RegIncomeBeginYear"))
            quote.RegIncomeEndMonth = ReadAsInt32(reader("RegIncomeEndMonth"))
            quote.RegIncomeEndYear = ReadAsInt32(reader("RegIncomeEndYear"))
            quote.SinglePremiumRegularIncome = ReadAsDecimal(reader("RegIncomeAmount"))
            ' CType turns the stored integer straight into the enum. Any integer is accepted,
            ' including one with no named member.
            quote.FundSelection = CType(ReadAsInt32(reader("FundSelection")), FundSelection)
            quote.FundGrowthRateType = CType(ReadAsInt32(reader("FundGrowthRateType")), GrowthRateGroupType)
            ' GetFunds runs while the reader is still open and before the Finally closes DataConn.
            quote.Funds = GetFunds(quoteId)
        End If
        Finally
        reader.Close()
        DataConn.Close()
        End Try

        ' Reference and client lookups run only after the reader and connection are closed, and
        ' only when a row was found, so a missing quote returns Nothing without further queries.
        If quote IsNot Nothing Then
            ' QuoteRefGet receives the quote object before quote.ClientId is read on the next
            ' line.
            QuoteRefGet(quoteId, quote)
            Dim clients As List(Of QuariNia.Contacts.Client) = ClientsGet(quote.ClientId)
            ' ClientsGet's list is read by position: index 0 is the policy owner and index 1 the
            ' life assured. A list with fewer than two entries throws ArgumentOutOfRangeException
            ' here.
            quote.PolicyOwner = clients(0)
            quote.LifeAssured = clients(1)
        End If

        Return quote
    End Function

#End Region

#Region "GFV"

    ''' <summary>
    ''' Saves the GFV quote into the "Essential Ability" table. It inserts when QuoteRef is 0 on
    ''' entry and otherwise updates the existing row.
    ''' </summary>
    Public Sub GFV_QuoteSave(quoteInput As GFV_Input)

        ' Captured before QuoteRefSave runs, so insert versus update is decided by the reference
        ' the caller passed in, not by the value afterwards.
        Dim isNewQuote As Boolean = (quoteInput.QuoteRef = 0)

        ' Only one life is stored for this product, so the third client slot is passed as Nothing.
        ClientsSave(quoteInput.PolicyOwner, quoteInput.LifeAssured, Nothing)

        ' Save quote reference
        QuoteRefSave(quoteInput)

        ' StringDictionary keys are case-insensitive, so column names that differ only in case
        ' would overwrite each other.
        Dim values As New StringDictionary
        If isNewQuote Then
            ' QuoteRef is read after QuoteRefSave, so a new row gets whatever reference the quote
            ' holds after that call. Updates leave the column out and find the row through the
            ' WHERE clause instead.
            AddFieldValue("QuoteRef", quoteInput.QuoteRef, values)
        End If
        AddFieldValue("Calculation Based On", quoteInput.CalculationBasis, values)
        ' Decimal amounts are converted to Double before storage and read back with ReadAsDecimal.
        AddFieldValue("AbCalcBasedOnValue", Convert.ToDouble(quoteInput.CalculationBasisAmount), values)
        AddFieldValue("PremiumPayFreq", quoteInput.PremiumFrequency, values)
        AddFieldValue("Terminal Age", quoteInput.RetirementAge, values)
        AddFieldValue("Deferred Period", quoteInput.DeferredPeriod, values)
        AddFieldValue("PreClaimEscalation", quoteInput.PreClaimIndexation, values)
        AddFieldValue("PostClaimEscalation", quoteInput.PostClaimEscalation, values)
        AddFieldValue("LifelongCover", quoteInput.LifeLongCover, values)
        AddFieldValue("Loading", quoteInput.GFLoading, values)
        ' The occupation is stored on the quote row rather than with the client. GFV_QuoteGet
        ' copies it back onto the life assured after loading clients.
        AddFieldValue("OccupationId", quoteInput.LifeAssured.OccupationDetails.OccupationId, values)
        AddFieldValue("CommissionSacrifice", CInt(quoteInput.BrokerCommissionCode), values)
        AddFieldValue("HasCI", quoteInput.CriticalIllnessBenefit.HasBenefit, values)
        AddFieldValue("CoverPercentageCI", quoteInput.CriticalIllnessBenefit.PercentAdd, values)
        AddFieldValue("HasLTC", quoteInput.LongTermCareBenefit.HasBenefit, values)
        AddFieldValue("CoverPercentageLTC", quoteInput.LongTermCareBenefit.PercentAdd, values)

        Dim sql As String
        If isNewQuote Then
            ' Insert quote specific details
            sql = GetInsertSql("Essential Ability", values)
        Else
            ' QuoteRef is an Integer here too, so the WHERE clause contains only its numeric text.
            Dim whereClause As String = " WHERE [QuoteRef] = " & quoteInput.QuoteRef.ToString()
            sql = GetUpdateSql("Essential Ability", values, whereClause)
        End If

        ExecuteNonQuery(DataConn, sql)
    End Sub

    ''' <summary>
    ''' Mirrors GFV_QuoteSave column for column. It returns Nothing when no row exists and passes
    ''' productId to the GFV_Input constructor.
    ''' </summary>
    Public Function GFV_QuoteGet(quoteId As Integer, productId As Calculator_Types) As GFV_Input

        Dim quote As GFV_Input = Nothing
        ' Holds the occupation until the life assured exists; it stays 0 when no row is found, but
        ' is then unused.
        Dim occupationId As Short = 0
        Dim reader As OleDbDataReader = ExecuteReader(DataConn, "SELECT * FROM [Essential Ability] WHERE QuoteRef = " & quoteId.ToString())

        If reader.HasRows AndAlso reader.Read() Then
            quote = New GFV_Input(productId)
            quote.CalculationBasis = ReadAsInt32(reader("Calculation Based On"))
            quote.CalculationBasisAmount = ReadAsDecimal(reader("AbCalcBasedOnValue"))
            quote.PremiumFrequency = ReadAsInt32(reader("PremiumPayFreq"))
            quote.RetirementAge = ReadAsInt32(reader("Terminal Age"))
            quote.DeferredPeriod = ReadAsInt32(reader("Deferred Period"))
            quote.PreClaimIndexation = ReadAsBoolean(reader("PreClaimEscalation"))
            quote.PostClaimEscalation = ReadAsString(reader("PostClaimEscalation"))
            quote.LifeLongCover = ReadAsBoolean(reader("LifelongCover"))
            quote.GFLoading = ReadAsInt32(reader("Loading"))
            ' Convert.ToInt16 throws OverflowException for a stored value outside -32768 to 32767.
            occupationId = Convert.ToInt16(ReadAsInt32(reader("OccupationId")))
            quote.BrokerCommissionCode = ConvertCommissionNumberToCommissionType(ReadAsInt32(reader("CommissionSacrifice")))
            quote.CriticalIllnessBenefit.HasBenefit = ReadAsBoolean(reader("HasCI"))
            quote.CriticalIllnessBenefit.PercentAdd = ReadAsInt32(reader("CoverPercentageCI"))
            quote.LongTermCareBenefit.HasBenefit = ReadAsBoolean(reader("HasLTC"))
            quote.LongTermCareBenefit.PercentAdd = ReadAsInt32(reader("CoverPercentageLTC"))
        End If

        reader.Close()
        DataConn.Close()

        If quote IsNot Nothing Then
            QuoteRefGet(quoteId, quote)

            Dim clients As List(Of QuariNia.Contacts.Client) = ClientsGet(quote.ClientId)
            quote.PolicyOwner = clients(0)
            quote.LifeAssured = clients(1)
            ' ClientsGet does not supply the occupation, so the flag is set and the stored id
            ' copied onto the newly loaded life assured.
            quote.LifeAssured.IsOccupationDetailsRequired = True
            quote.LifeAssured.OccupationDetails.OccupationId = occupationId
        End If

        Return quote
    End Function

    ''' <summary>
    ''' Returns every row of the GFV occupation list in ListOrder without filtering; the list is
    ''' empty when the table has no rows.
    ''' </summary>
    Public Function GFV_OccupationsGet() As List(Of OccupationGFV)

        Dim filteredOccList As New List(Of OccupationGFV)

        Dim occ As OccupationGFV

        ' This reads through ResourceConn, not DataConn, so it is ResourceConn that gets closed
        ' afterwards.
        Dim reader As OleDbDataReader = ExecuteReader(ResourceConn, "SELECT OccupationId, Occupation, [GFV_Group] FROM [GFV_SKV_OccupationList] ORDER BY ListOrder;")

        If reader.HasRows Then
            While reader.Read()
                occ = New OccupationGFV()
                occ.OccupationId = Convert.ToInt16(ReadAsInt32(reader("OccupationId")))
                occ.Occupation = ReadAsString(reader("Occupation"))
                occ.OccupationGroup = ReadAsString(reader("GFV_Group"))
                filteredOccList.Add(occ)
            End While
        End If

        reader.Close()
        ResourceConn.Close()

        Return filteredOccList

    End Function

#End Region

#Region "ESB/RLS"

    ''' <summary>
    ''' Saves an RLS quote with up to two lives into the "RLS" table, following the same client,
    ''' reference, then columns order as the other saves.
    ''' </summary>
    Public Sub RLS_QuoteSave(quoteInput As RLS_Input)

        Dim isInsert As Boolean = (quoteInput.QuoteRef = 0)

        ' LifeAssured2 is passed as it stands, whether or not the quote is dual life.
        ClientsSave(quoteInput.PolicyOwner, quoteInput.LifeAssured1, quoteInput.LifeAssured2)

        ' Save quote ref
        QuoteRefSave(quoteInput)

        ' Save the quote specific details.
        Dim values As New StringDictionary()

        If isInsert Then
            AddFieldValue("QuoteRef", quoteInput.QuoteRef, values)
        End If

        ' Coded values are written as integers; RLS_QuoteGet restores them through SetValue on the
        ' same properties.
        AddFieldValue("CalculationBasis", CType(quoteInput.CalculationBasis, Integer), values)
        AddFieldValue("PremiumFrequency", CType(quoteInput.PremiumFrequency, Integer), values)
        AddFieldValue("PolicyTerm", quoteInput.PolicyTerm, values)
        AddFieldValue("CalculationBasisAmount", Convert.ToDouble(quoteInput.CalculationBasisAmount), values)
        AddFieldValue("IndexationRate", quoteInput.IndexationRate, values)
        AddFieldValue("IsDualLife", quoteInput.IsSecondLife, values)
        AddFieldValue("BenefitBasis", CType(quoteInput.BenefitBasis, Integer), values)
        AddFieldValue("Life1LifeCover", Convert.ToDouble(quoteInput.Life1LifeCover), values)
        ' Second-life columns are written even for single-life quotes, but RLS_QuoteGet only reads
        ' them back when IsDualLife is True.
        AddFieldValue("Life2LifeCover", Convert.ToDouble(quoteInput.Life2LifeCover), values)
        AddFieldValue("Life1LifeCoverRatio", quoteInput.Life1LifeCoverRatio, values)
        AddFieldValue("Life2LifeCoverRatio", quoteInput.Life2LifeCoverRatio, values)
        AddFieldValue("PerMilleAddLife1", quoteInput.PerMilleAddLife1, values)
        AddFieldValue("PerMilleAddLife2", quoteInput.PerMilleAddLife2, values)
        AddFieldValue("PercentAddLife1", quoteInput.PercentAddLife1, values)
        AddFieldValue("PercentAddLife2", quoteInput.PercentAddLife2, values)
        AddFieldValue("BrokerCommissionCode", CType(quoteInput.BrokerCommissionCode, Integer), values)

        Dim sql As String
        If isInsert Then
            sql = GetInsertSql("RLS", values)
        Else
            Dim whereClause As String = " WHERE [QuoteRef] = " & quoteInput.QuoteRef.ToString()
            sql = GetUpdateSql("RLS", values, whereClause)
        End If

        ExecuteNonQuery(DataConn, sql)
    End Sub

    Public Function RLS_QuoteGet(quoteId As Integer, productId As Calculator_Types) As RLS_Input

        Dim quote As RLS_Input = Nothing
        Dim reader As OleDbDataReader = ExecuteReader(DataConn, "SELECT * FROM [RLS] WHERE QuoteRef = " & quoteId.ToString())

        If reader.HasRows AndAlso reader.Read() Then
            quote = New RLS_Input(productId)
            quote.CalculationBasis.SetValue(ReadAsInt32(reader("CalculationBasis")))
            quote.PremiumFrequency.SetValue(ReadAsInt32(reader("PremiumFrequency")))
            quote.PolicyTerm = ReadAsInt32(reader("PolicyTerm"))
            quote.CalculationBasisAmount = ReadAsDecimal(reader("CalculationBasisAmount"))
            quote.IndexationRate = ReadAsString(reader("IndexationRate"))
            quote.IsSecondLife = ReadAsBoolean(reader("IsDualLife"))
            quote.BenefitBasis.SetValue(ReadAsInt32(reader("BenefitBasis")))
            quote.Life1LifeCover = ReadAsDecimal(reader("Life1LifeCover"))
            quote.Life1LifeCoverRatio = ReadAsInt32(reader("Life1LifeCoverRatio"))
            quote.PerMilleAddLife1 = ReadAsInt32(reader("PerMilleAddLife1"))
            quote.PercentAddLife1 = ReadAsInt32(reader("PercentAddLife1"))
            quote.BrokerCommissionCode.SetValue(ReadAsInt32(reader("BrokerCommissionCode")))

            ' For a single-life quote the Life2 properties keep whatever the RLS_Input constructor
            ' gave them, not the stored column values.
            If quote.IsSecondLife Then
                quote.Life2LifeCover = ReadAsDecimal(reader("Life2LifeCover"))
                quote.Life2LifeCoverRatio = ReadAsInt32(reader("Life2LifeCoverRatio"))
                quote.PerMilleAddLife2 = ReadAsInt32(reader("PerMilleAddLife2"))
                quote.PercentAddLife2 = ReadAsInt32(reader("PercentAddLife2"))
            End If
        End If

        reader.Close()
        DataConn.Close()

        If quote IsNot Nothing Then
            QuoteRefGet(quoteId, quote)
            Dim clients As List(Of QuariNia.Contacts.Client) = ClientsGet(quote.ClientId)
            quote.PolicyOwner = clients(0)
            quote.LifeAssured1 = clients(1)
            ' A third client is expected only for dual-life quotes. If IsSecondLife is True and
            ' ClientsGet returns fewer than three entries, indexing throws.
            If quote.IsSecondLife Then
                quote.LifeAssured2 = clients(2)
            End If
        End If

        Return quote
    End Function

#End Region

#Region "BUS"

    ''' <summary>
    ''' Saves a single-life BUS quote into the "BUS" table, with the same insert-or-update rule
    ''' keyed on QuoteRef being 0 on entry.
    ''' </summary>
    Public Sub BUS_QuoteSave(quoteInput As BUS_Input)

        Dim isInsert As Boolean = (quoteInput.QuoteRef = 0)

        ClientsSave(quoteInput.PolicyOwner, quoteInput.LifeAssured, Nothing)

        ' Save quote ref
        QuoteRefSave(quoteInput)

        Dim values As New StringDictionary()
        If isInsert Then
            AddFieldValue("QuoteRef", quoteInput.QuoteRef, values)
        End If

        AddFieldValue("CalculationBasis", CType(quoteInput.CalculationBasis, Integer), values)
        AddFieldValue("CalculationBasisAmount", Convert.ToDouble(quoteInput.CalculationBasisAmount), values)
        AddFieldValue("PremiumFrequency", CType(quoteInput.PremiumFrequency, Integer), values)
        ' The quote's ClaimEndAge is stored in the RetirementAge column.
        AddFieldValue("RetirementAge", quoteInput.ClaimEndAge, values)
        AddFieldValue("DeferredPeriod", CType(quoteInput.DeferredPeriod, Integer), values)
        AddFieldValue("PostClaimEscalation", CType(quoteInput.PostClaimEscalation, Integer), values)
        AddFieldValue("PreClaimIndexation", CType(quoteInput.PreClaimIndexation, Integer), values)
        AddFieldValue("BrokerCommissionCode", CType(quoteInput.BrokerCommissionCode, Integer), values)

        ' Loading is optional
        If quoteInput.LoadingPercent.HasValue Then
            ' When a loading is Nothing its column is set to Null, so clearing a loading on a
            ' saved quote clears the stored value too.
            AddFieldValue("LoadingPercent", quoteInput.LoadingPercent.Value, values)
        Else
            AddNullFieldValue("LoadingPercent", values)
        End If
        ' The per-mille loading follows the same rule as the percentage loading on its own, so
        ' either, both or neither may be stored as Null.
        If quoteInput.LoadingPerMilleAdd.HasValue Then
            AddFieldValue("LoadingPerMilleAdd", quoteInput.LoadingPerMilleAdd.Value, values)
        Else
            AddNullFieldValue("LoadingPerMilleAdd", values)
        End If

        Dim sql As String
        If isInsert Then
            sql = GetInsertSql("BUS", values)
        Else
            Dim whereClause As String = " WHERE [QuoteRef] = " & quoteInput.QuoteRef.ToString()
            sql = GetUpdateSql("BUS", values, whereClause)
        End If

        ' The single statement writes the whole product row; clients and the quote reference were
        ' already saved before it, so a failure here leaves those earlier writes in place.
        ExecuteNonQuery(DataConn, sql)

    End Sub

#End Region


End Module
