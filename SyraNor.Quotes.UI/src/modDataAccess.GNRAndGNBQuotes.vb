' Loads and saves quote inputs for two products through the shared OleDb connection DataConn,
' building SQL text by concatenation and field dictionaries passed to OleDbUtils. GNR quotes are
' only read, from GenerationBasicPlus, while GNB quotes are read from and written to GENBusiness.
' Each quote row may point through BuBenefitId to one BUBenefit row, which is fetched by the same
' outer join and turned into benefit settings by GetBUBenefit. After a quote row is read, the
' reader and connection are closed, and then the quote reference and the two client records are
' loaded by separate calls.
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.DataAccess
Imports System.Collections.Specialized
Imports System.Data.OleDb

Partial Module modDataAccess

#Region "GNR"

    ''' <summary>
    ''' Returns Nothing when no GenerationBasicPlus row has this QuoteRef; otherwise fills a
    ''' GNR_Input from the first matching row only, including any BUBenefit columns from the outer
    ''' join.
    ''' </summary>
    Public Function GNR_QuoteGet(ByVal quoteId As Integer) As QuariNia.Products.GNR.GNR_Input

        Dim quoteInput As QuariNia.Products.GNR.GNR_Input = Nothing

        ' The LEFT OUTER JOIN keeps quotes with no BUBenefit row; their BuBenefitId is then empty,
        ' which GetBUBenefit relies on to mark the benefit as absent.
        Dim reader As OleDbDataReader = OleDbUtils.ExecuteReader(DataConn, "SELECT * FROM [GenerationBasicPlus] AS G LEFT OUTER JOIN BUBenefit B ON G.BuBenefitId = B.ID" & _
                                                                                " WHERE QuoteRef = " & quoteId.ToString())
        Try
        If reader.HasRows Then
            If reader.Read() Then
                quoteInput = New QuariNia.Products.GNR.GNR_Input()
                quoteInput.FENTATIAFundPercentage = ReadAsInt32(reader("FENTATIAPercent"))
                quoteInput.GuaranteedPeriod = ReadAsInt32(reader("GuaranteePeriod"))
                quoteInput.WOPBenefit.PercentAdd = ReadAsInt32(reader("WOPPerc"))
                quoteInput.WOPBenefit.IndexationRate = ReadAsInt32(reader("WOPIndexation"))
                quoteInput.PremiumType.SetValue(ReadAsInt32(reader("QuoteOption")))
                quoteInput.CalculationBasis.SetValue(ReadAsInt32(reader("CalcBasedOnOption")))
                quoteInput.CalculationBasisAmount = CDec(ReadAsDecimal(reader("CalcBasedOnValueRet")))
                quoteInput.PremiumFrequency = CInt(ReadAsInt32(reader("PremiumPayFreq")))
                quoteInput.BrokerCommissionCode = ConvertCommissionNumberToCommissionType(ReadAsInt32(reader("CommissionSacrifice")))
                quoteInput.SinglePremium = CDec(ReadAsDecimal(reader("SinglePremiumValue")))
                quoteInput.DurationCode = ReadAsInt32(reader("SelectedOption"))
                quoteInput.RetirementAgeOrTerm = CInt(ReadAsInt32(reader("InsurancePeriodValue")))
                quoteInput.ShortPaymentTermCheck = CInt(ReadAsInt32(reader("ShortPremiumPayCheck")))
                quoteInput.ShortenedPremiumPaymentTerm = CDec(ReadAsDecimal(reader("ShortPremPeriod")))
                quoteInput.FundGrowthGroupText = ReadAsString(reader("IllustrationOption"))
                quoteInput.FundGrowthRateText = ReadAsString(reader("IllustrationValue"))
                quoteInput.IndexationRate = ReadAsString(reader("DynamicRate"))
                quoteInput.InflationRate = ReadAsString(reader("InflationValue"))
                ' Waiver-of-premium presence comes from the ContributionRelease column in this
                ' table, while GNB quotes use a column named WOP.
                quoteInput.WOPBenefit.HasBenefit = ReadAsBoolean(reader("ContributionRelease"))
                ' ID must be set before GetBUBenefit, because that routine decides whether to read
                ' the joined benefit columns by testing ID > 0.
                quoteInput.BUBenefit.ID = ReadAsInt32(reader("BUBenefitId"))
                quoteInput.spPaymentMode = ReadAsInt32(reader("spPaymentMode"))
                quoteInput.APMFundPercentage = ReadAsInt32(reader("APMpercent"))
                quoteInput.FundGrowthRateType = ReadAsInt32(reader("FundGrowthRateType"))
                quoteInput.FundSelection = ReadAsInt32(reader("FundSelection"))
                quoteInput.AnnuityType = CType(ReadAsInt32(reader("AnnuityType")), QuariNia.Products.GNR.AnnuityType)
                GetBUBenefit(quoteInput.BUBenefit, reader)
                ' Funds are loaded by quote id in a separate call made while this reader is still
                ' open.
                quoteInput.Funds = GetFunds(quoteId)
            End If
        End If
        Finally
        ' Closing in Finally releases the reader and DataConn even when a column read or
        ' conversion throws partway through filling the input.
        reader.Close()
        DataConn.Close()
        End Try

        ' Quote-reference data and clients are loaded only once a row was found, because both need
        ' the ClientId that QuoteRefGet supplies.
        If (Not quoteInput Is Nothing) Then
            QuoteRefGet(quoteId, quoteInput)
            Dim clients As List(Of QuariNia.Contacts.Client) = ClientsGet(quoteInput.ClientId)
            ' ClientsGet must return at least two clients: index 0 is used as the policy owner and
            ' index 1 as the life assured, and a shorter list makes the List indexer throw.
            quoteInput.PolicyOwner = clients(0)
            quoteInput.LifeAssured = clients(1)
        End If

        Return quoteInput

    End Function

#End Region

#Region "GNB"

    ''' <summary>
    ''' Saves a GNB quote: clients and quote reference first, then one insert or update of the
    ''' GENBusiness row, with any BUBenefit row written before the quote row so its id can be
    ''' linked.
    ''' </summary>
    Public Sub GNB_QuoteSave(ByVal quoteInput As QuariNia.Products.GNB.GNB_Input)

        ' A QuoteRef of 0 marks a quote not yet stored. This is checked before QuoteRefSave runs,
        ' so the flag reflects the state on entry.
        Dim isInsert As Boolean = quoteInput.QuoteRef = 0

        ' Occupation details become required on the life assured when either benefit is selected;
        ' it is set before ClientsSave so the saved client carries it.
        quoteInput.LifeAssured.IsOccupationDetailsRequired = quoteInput.BUBenefit.HasBenefit Or quoteInput.WOPBenefit.HasBenefit

        ClientsSave(quoteInput.PolicyOwner, quoteInput.LifeAssured, Nothing)
        QuoteRefSave(quoteInput)

        Dim dictionary As New StringDictionary

        ' QuoteRef is a field only for inserts, read after QuoteRefSave has run; on update it
        ' appears in the WHERE clause instead.
        If isInsert Then OleDbUtils.AddFieldValue("QuoteRef", quoteInput.QuoteRef, dictionary)
        OleDbUtils.AddFieldValue("QuoteOption", quoteInput.PremiumType, dictionary)
        OleDbUtils.AddFieldValue("CalcBasedOnOption", quoteInput.CalculationBasis, dictionary)
        OleDbUtils.AddFieldValue("CalcBasedOnValueRet", CDbl(quoteInput.CalculationBasisAmount), dictionary)
        OleDbUtils.AddFieldValue("PremiumPayFreq", quoteInput.PremiumFrequency, dictionary)
        OleDbUtils.AddFieldValue("SinglePremiumValue", CDbl(quoteInput.SinglePremium), dictionary)
        OleDbUtils.AddFieldValue("SelectedOption", quoteInput.DurationCode, dictionary)
        ' The term is stored as text and parsed back with ToInt32 in GNB_QuoteGet.
        OleDbUtils.AddFieldValue("InsurancePeriodValue", quoteInput.RetirementAgeOrTerm.ToString(), dictionary)
        OleDbUtils.AddFieldValue("ShortPremiumPayCheck", quoteInput.ShortenedPremiumPaymentCheck, dictionary)
        OleDbUtils.AddFieldValue("ShortPremPeriod", CDbl(quoteInput.ShortenedPremiumPaymentTerm), dictionary)
        OleDbUtils.AddFieldValue("FundGrowthGroup", quoteInput.FundGrowthGroup, dictionary)
        OleDbUtils.AddFieldValue("FundGrowthRateType", quoteInput.FundGrowthRateType, dictionary)
        OleDbUtils.AddFieldValue("IllustrationOption", quoteInput.FundGrowthGroupText, dictionary)
        OleDbUtils.AddFieldValue("IllustrationValue", quoteInput.FundGrowthRateText, dictionary)
        OleDbUtils.AddFieldValue("DynamicRate", quoteInput.IndexationRate, dictionary)
        OleDbUtils.AddFieldValue("InflationValue", quoteInput.InflationRate, dictionary)
        OleDbUtils.AddFieldValue("CommissionSacrifice", quoteInput.BrokerCommissionCode, dictionary)
        OleDbUtils.AddFieldValue("WOP", quoteInput.WOPBenefit.HasBenefit, dictionary)
        OleDbUtils.AddFieldValue("WOPIndexation", quoteInput.WOPBenefit.IndexationRate, dictionary)
        ' WOPPerc holds the percentage loading only when the waiver has a rating; an unrated
        ' waiver always stores 0, whatever PercentAdd holds.
        If quoteInput.WOPBenefit.HasRating Then
            OleDbUtils.AddFieldValue("WOPPerc", quoteInput.WOPBenefit.PercentAdd, dictionary)
        Else
            OleDbUtils.AddFieldValue("WOPPerc", 0, dictionary)
        End If
        OleDbUtils.AddFieldValue("GuaranteePeriod", quoteInput.GuaranteedPeriod, dictionary)

        Dim sql As String
        If isInsert Then
            ' On insert, BUBenefitId is added only when the benefit is selected; otherwise the
            ' column is left out of the insert.
            If quoteInput.BUBenefit.HasBenefit = True Then
                Dim buBenefitId As Integer = Insert_BUBenefit(quoteInput.BUBenefit)
                OleDbUtils.AddFieldValue("BUBenefitId", buBenefitId, dictionary)
            End If
            sql = OleDbUtils.GetInsertSql("GENBusiness", dictionary)
        Else
            Dim condition As String
            ' Update has three cases. An existing benefit row (ID > 0) is updated in place and
            ' BUBenefitId is left unchanged. A newly selected benefit gets a new row that is then
            ' linked. A removed benefit has the link set to null, and this method leaves the old
            ' BUBenefit row in place.
            If quoteInput.BUBenefit.HasBenefit = True Then
                If quoteInput.BUBenefit.ID > 0 Then
                    Update_BUBenefit(quoteInput.BUBenefit)
                Else
                    Dim buBenefitId As Integer = Insert_BUBenefit(quoteInput.BUBenefit)
                    OleDbUtils.AddFieldValue("BUBenefitId", buBenefitId, dictionary)
                End If
            Else
                OleDbUtils.AddNullFieldValue("BUBenefitId", dictionary)
            End If
            ' QuoteRef is an Integer, so concatenating it needs no quoting.
            condition = " WHERE [QuoteRef] = " & quoteInput.QuoteRef.ToString()
            sql = OleDbUtils.GetUpdateSql("GENBusiness", dictionary, condition)
        End If

        OleDbUtils.ExecuteNonQuery(DataConn, sql)

    End Sub


    ''' <summary>
    ''' Reads a GNB quote in the same way as GNR_QuoteGet, but from GENBusiness. productId is passed
    ''' to the GNB_Input constructor, so one routine serves every calculator type that shares this
    ''' table.
    ''' </summary>
    Public Function GNB_QuoteGet(ByVal quoteId As Integer, ByVal productId As Calculator_Types) As QuariNia.Products.GNB.GNB_Input

        Dim quoteInput As QuariNia.Products.GNB.GNB_Input = Nothing

        Dim reader As OleDbDataReader = OleDbUtils.ExecuteReader(DataConn, "SELECT * FROM [GENBusiness] AS G LEFT OUTER JOIN BUBenefit B ON G.BuBenefitId = B.ID" & _
                                                                                " WHERE QuoteRef = " & quoteId.ToString())
        Try
        If reader.HasRows Then
            If reader.Read() Then
                quoteInput = New QuariNia.Products.GNB.GNB_Input(productId)
                quoteInput.PremiumType.SetValue(ReadAsInt32(reader("QuoteOption")))
                quoteInput.CalculationBasis.SetValue(ReadAsInt32(reader("CalcBasedOnOption")))
                quoteInput.CalculationBasisAmount = CDec(ReadAsDecimal(reader("CalcBasedOnValueRet")))
                quoteInput.PremiumFrequency = CInt(ReadAsInt32(reader("PremiumPayFreq")))
                quoteInput.SinglePremium = CDec(ReadAsDecimal(reader("SinglePremiumValue")))
                quoteInput.DurationCode = ReadAsInt32(reader("SelectedOption"))
                quoteInput.RetirementAgeOrTerm = ReadAsString(reader("InsurancePeriodValue")).ToInt32
                ' The same column name is read as an integer in GNR_QuoteGet but as a Boolean
                ' here.
                quoteInput.ShortenedPremiumPaymentCheck = ReadAsBoolean(reader("ShortPremiumPayCheck"))
                quoteInput.ShortenedPremiumPaymentTerm = CDec(ReadAsDecimal(reader("ShortPremPeriod")))
                quoteInput.FundGrowthGroupText = ReadAsString(reader("IllustrationOption"))
                quoteInput.FundGrowthRateText = ReadAsString(reader("IllustrationValue"))
                quoteInput.FundGrowthRateType = ReadAsInt32(reader("FundGrowthRateType"))
                quoteInput.FundGrowthGroup = ReadAsInt32(reader("FundGrowthGroup"))
                quoteInput.IndexationRate = ReadAsString(reader("DynamicRate"))
                quoteInput.InflationRate = ReadAsString(reader("InflationValue"))
                quoteInput.BrokerCommissionCode = ConvertCommissionNumberToCommissionType(ReadAsInt32(reader("CommissionSacrifice")))
                quoteInput.WOPBenefit.HasBenefit = ReadAsBoolean(reader("WOP"))
                ' WOPPerc is read back unconditionally, so an unrated waiver returns with
                ' PercentAdd 0, matching what GNB_QuoteSave stores.
                quoteInput.WOPBenefit.PercentAdd = ReadAsInt32(reader("WOPPerc"))
                quoteInput.GuaranteedPeriod = ReadAsInt32(reader("GuaranteePeriod"))
                quoteInput.WOPBenefit.IndexationRate = ReadAsInt32(reader("WOPIndexation"))
                ' Set before GetBUBenefit, which uses ID > 0 to decide whether the joined columns
                ' hold a benefit.
                quoteInput.BUBenefit.ID = ReadAsInt32(reader("BUBenefitId"))
                GetBUBenefit(quoteInput.BUBenefit, reader)
            End If
        End If
        Finally
        reader.Close()
        DataConn.Close()
        End Try

        ' Same follow-up as in GNR_QuoteGet: the quote reference first, then clients 0 and 1 as
        ' owner and life assured.
        If (Not quoteInput Is Nothing) Then
            QuoteRefGet(quoteId, quoteInput)
            Dim clients As List(Of QuariNia.Contacts.Client) = ClientsGet(quoteInput.ClientId)
            quoteInput.PolicyOwner = clients(0)
            quoteInput.LifeAssured = clients(1)
        End If

        Return quoteInput

    End Function

    ''' <summary>
    ''' Fills benefit settings from the current row of a quote reader that joined BUBenefit; the
    ''' caller must already have set ID from BUBenefitId. A non-positive ID means no benefit and
    ''' leaves all other settings as they were.
    ''' </summary>
    Private Sub GetBUBenefit(ByRef buBenefits As QuariNia.Benefits.BUSettings, ByRef reader As OleDbDataReader)
        If buBenefits.ID > 0 Then
            buBenefits.HasBenefit = True
            buBenefits.SumAssured = ReadAsInt32(reader("SumAssured"))
            buBenefits.ClaimEndAge = ReadAsInt32(reader("EndAge"))
            buBenefits.PerMilleAdd = ReadAsInt32(reader("LoadingPerMilleAdd"))
            buBenefits.PerMilleDur = ReadAsInt32(reader("LoadingPerMilleDuration"))
            buBenefits.PercentAdd = ReadAsInt32(reader("LoadingPercent"))
            ' The enum columns are parsed with Enum.Parse, which accepts either a member name or a
            ' numeric string. The integers written by Insert_BUBenefit therefore round-trip: a
            ' stored "2" parses back to the member with value 2, and CInt turns it back into 2.
            buBenefits.PostClaimEscalation = CInt([Enum].Parse(GetType(QuariNia.Benefits.PostClaimEscalation), ReadAsString(reader("PostClaimEscalation"))))
            buBenefits.PreClaimIndexation = CInt([Enum].Parse(GetType(QuariNia.Benefits.PreClaimIndexation), ReadAsString(reader("PreClaimIndexation"))))
            buBenefits.StartAge = ReadAsInt32(reader("StartAge"))
            buBenefits.DeferredPeriod = CInt([Enum].Parse(GetType(QuariNia.Enums.DeferredPeriod), ReadAsString(reader("DeferredPeriod"))))
        Else
            buBenefits.HasBenefit = False
        End If
    End Sub

    ''' <summary>
    ''' Inserts a BUBenefit row and returns its new ID, which the caller writes into the quote's
    ''' BUBenefitId.
    ''' </summary>
    Private Function Insert_BUBenefit(ByVal buBenefits As QuariNia.Benefits.BUSettings) As Integer

        Dim dictionary As New StringDictionary

        ' The key is one more than the current largest ID: with a maximum of 41, the new row gets
        ' 42.
        Dim newRowKey As Integer = ReadAsInt32(OleDbUtils.ExecuteScalar(DataConn, "SELECT Max(ID) AS MaxId FROM BUBenefit")) + 1
        OleDbUtils.AddFieldValue("ID", newRowKey, dictionary)
        OleDbUtils.AddFieldValue("SumAssured", buBenefits.SumAssured, dictionary)
        OleDbUtils.AddFieldValue("StartAge", buBenefits.StartAge, dictionary)
        OleDbUtils.AddFieldValue("EndAge", buBenefits.ClaimEndAge, dictionary)
        OleDbUtils.AddFieldValue("DeferredPeriod", buBenefits.DeferredPeriod, dictionary)
        OleDbUtils.AddFieldValue("PostClaimEscalation", buBenefits.PostClaimEscalation, dictionary)
        OleDbUtils.AddFieldValue("PreClaimIndexation", buBenefits.PreClaimIndexation, dictionary)
        OleDbUtils.AddFieldValue("LoadingPercent", buBenefits.PercentAdd, dictionary)
        OleDbUtils.AddFieldValue("LoadingPerMilleAdd", buBenefits.PerMilleAdd, dictionary)
        OleDbUtils.AddFieldValue("LoadingPerMilleDuration", buBenefits.PerMilleDur, dictionary)

        Dim sql As String = OleDbUtils.GetInsertSql("BUBenefit", dictionary)
        OleDbUtils.ExecuteNonQuery(DataConn, sql)

        Return newRowKey

    End Function


    ''' <summary>
    ''' Rewrites every benefit column of the existing row named by buBenefits.ID. ID itself is not
    ''' among the fields, so the link from the quote row stays valid.
    ''' </summary>
    Private Sub Update_BUBenefit(ByVal buBenefits As QuariNia.Benefits.BUSettings)

        Dim dictionary As New StringDictionary

        OleDbUtils.AddFieldValue("SumAssured", buBenefits.SumAssured, dictionary)
        OleDbUtils.AddFieldValue("StartAge", buBenefits.StartAge, dictionary)
        OleDbUtils.AddFieldValue("EndAge", buBenefits.ClaimEndAge, dictionary)
        OleDbUtils.AddFieldValue("DeferredPeriod", buBenefits.DeferredPeriod, dictionary)
        OleDbUtils.AddFieldValue("PostClaimEscalation", buBenefits.PostClaimEscalation, dictionary)
        OleDbUtils.AddFieldValue("PreClaimIndexation", buBenefits.PreClaimIndexation, dictionary)
        OleDbUtils.AddFieldValue("LoadingPercent", buBenefits.PercentAdd, dictionary)
        OleDbUtils.AddFieldValue("LoadingPerMilleAdd", buBenefits.PerMilleAdd, dictionary)
        OleDbUtils.AddFieldValue("LoadingPerMilleDuration", buBenefits.PerMilleDur, dictionary)

        ' ID is concatenated as a number; the caller only reaches this routine when ID > 0.
        Dim condition As String = " WHERE [ID] = " & buBenefits.ID
        Dim sql As String = OleDbUtils.GetUpdateSql("BUBenefit", dictionary, condition)
        OleDbUtils.ExecuteNonQuery(DataConn, sql)

    End Sub

#End Region

End Module
