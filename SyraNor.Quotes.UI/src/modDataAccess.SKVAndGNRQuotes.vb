' Saves and loads SKV quotes and Generation Basic Plus (GNR) quotes in the quote database, and
' reads the SKV occupation list from the resource database. Each save runs in the same order. It
' stores the clients, then the quote reference, then collects column values into a
' StringDictionary keyed by column name. That dictionary becomes an INSERT when the incoming
' QuoteRef is 0 and an UPDATE filtered on QuoteRef otherwise. SKV_QuoteGet reverses this: it reads
' one row, closes the reader and DataConn, then fills in the reference data and clients. GNR saves
' also rewrite the quote's fund rows and insert, update or unlink a BU benefit row before the main
' row is written.
Imports System.Collections.Generic
Imports System.Collections.Specialized
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Products.Optima
Imports System.Data.OleDb
Imports SyraNor.Quotes.DataAccess.OleDbUtils
Imports SyraNor.Quotes.Interest.BusinessRules
Imports SyraNor.Quotes.UI.Products.IO
Imports SyraNor.Quotes.UI.Products.SKV
Imports SyraNor.Quotes.BusinessRules
Imports SyraNor.Quotes.QuariNia.Products
Imports SyraNor.Quotes.QuariNia.Products.SKV
Imports SyraNor.Quotes.QuariNia.Products.IVP
Imports SyraNor.Quotes.QuariNia.Products.GNR
Imports SyraNor.Quotes.UI.Products

Partial Module modDataAccess

#Region "STAKEHOLDER PENSIONS"

    ''' <summary>
    ''' Clients are saved first and the quote reference second, and the SKV row comes last, keyed on
    ''' the QuoteRef the input holds once QuoteRefSave has run.
    ''' </summary>
    Public Sub SKV_QuoteSave(ByVal quoteInput As SKV_Input)
        ' The flag is captured before QuoteRefSave runs, so the insert-or-update choice follows
        ' the QuoteRef the caller passed in, where 0 marks a quote never saved.
        Dim bNewQuote As Boolean = (quoteInput.QuoteRef = 0)

        ClientsSave(quoteInput.PolicyOwner, quoteInput.LifeAssured1, quoteInput.LifeAssured2)

        QuoteRefSave(quoteInput)

        Dim oProps As New StringDictionary()
        If bNewQuote Then
            ' QuoteRef goes into the column list only on insert; on update it appears in the WHERE
            ' clause instead.
            AddFieldValue("QuoteRef", quoteInput.QuoteRef, oProps)
        End If
        ' Each key is a column of the SKV table, and SKV_QuoteGet reads back the same names, so
        ' renaming a key here needs the same change there.
        AddFieldValue("CalcBasedOn", quoteInput.CalculationBasis.ToString(), oProps)
        AddFieldValue("PremiumFrequency", quoteInput.PremiumFrequency, oProps)
        AddFieldValue("LengthOfTerm", quoteInput.PolicyTerm, oProps)
        AddFieldValue("WholeOfLife", quoteInput.WholeOfLife, oProps)
        AddFieldValue("Premium", quoteInput.CalculationBasisAmount, oProps)
        AddFieldValue("DynamicRate", quoteInput.IndexationRate, oProps)
        AddFieldValue("DualLife", quoteInput.IsDualLife, oProps)
        AddFieldValue("RatioFirstLife", quoteInput.Life1TotalBenefitsRatio, oProps)
        AddFieldValue("RatioSecondLife", quoteInput.Life2TotalBenefitsRatio, oProps)
        AddFieldValue("LifeCoverFirstLife", quoteInput.Life1SumAssuredLifeCover, oProps)
        AddFieldValue("LifeCoverSecondLife", quoteInput.Life2SumAssuredLifeCover, oProps)
        AddFieldValue("SeriousIllnessFirstLife", quoteInput.Life1SumAssuredSeriousIllness, oProps)
        AddFieldValue("SeriousIllnessSecondLife", quoteInput.Life2SumAssuredSeriousIllness, oProps)
        AddFieldValue("LifePercentFirstLife", quoteInput.Life1LifeCoverRatio, oProps)
        AddFieldValue("LifePercentSecondLife", quoteInput.Life2LifeCoverRatio, oProps)
        AddFieldValue("SeriousIllPercentFirstLife", quoteInput.Life1SeriousIllnessRatio, oProps)
        AddFieldValue("SeriousIllPercentSecondLife", quoteInput.Life2SeriousIllnessRatio, oProps)
        AddFieldValue("WOPFirstLife", quoteInput.Life1WOP, oProps)
        AddFieldValue("LoadFirstLifePercent", quoteInput.Life1Percent, oProps)
        AddFieldValue("LoadFirstLifePercentPerMille", quoteInput.Life1PerMille, oProps)
        AddFieldValue("LoadFirstLifePerMilleYears", quoteInput.Life1MillYears, oProps)
        AddFieldValue("LoadFirstSIPercent", quoteInput.Life1SeriousIllnessPercent, oProps)
        AddFieldValue("LoadSecondLifePercent", quoteInput.Life2Percent, oProps)
        AddFieldValue("LoadSecondLifePercentPerMille", quoteInput.Life2PerMille, oProps)
        AddFieldValue("LoadSecondLifePerMilleYears", quoteInput.Life2MillYears, oProps)
        AddFieldValue("LoadSecondSIPercent", quoteInput.Life2SeriousIllnessPercent, oProps)
        AddFieldValue("WOPLoad", quoteInput.Life1WOPPercent, oProps)
        AddFieldValue("CoverTypeLife1", quoteInput.Life1CoverOption.ToString(), oProps)
        ' The second life's cover type is stored in CoverTypeText2 rather than a Life2 twin of
        ' CoverTypeLife1; SKV_QuoteGet reads that same column.
        AddFieldValue("CoverTypeText2", quoteInput.Life2CoverOption.ToString(), oProps)
        AddFieldValue("CDBAmountFirstLife", quoteInput.Life1SumAssuredCDB, oProps)
        AddFieldValue("CDBAmountSecondLife", quoteInput.Life2SumAssuredCDB, oProps)
        AddFieldValue("CDBFirstLife", quoteInput.Life1CDB, oProps)
        AddFieldValue("CDBSecondLife", quoteInput.Life2CDB, oProps)
        AddFieldValue("LLDBFirstLife", quoteInput.Life1LLDB, oProps)
        AddFieldValue("LLDBSecondLife", quoteInput.Life2LLDB, oProps)
        ' Both lives' occupation ids are read even on a single-life quote, so LifeAssured2 and its
        ' OccupationDetails must not be Nothing, or a NullReferenceException is raised here.
        AddFieldValue("OccupationLife1", quoteInput.LifeAssured1.OccupationDetails.OccupationId, oProps)
        AddFieldValue("OccupationLife2", quoteInput.LifeAssured2.OccupationDetails.OccupationId, oProps)

        AddFieldValue("LoadFirstCDBPercent", quoteInput.Life1CDBPercent, oProps)
        AddFieldValue("LoadSecondCDBPercent", quoteInput.Life2CDBPercent, oProps)

        Dim strSQL As String
        If bNewQuote Then
            strSQL = GetInsertSql("SKV", oProps)
        Else
            ' The update changes only the row whose QuoteRef matches the input's reference.
            Dim strAddCriteria As String = " WHERE [QuoteRef] = " & quoteInput.QuoteRef.ToString()
            strSQL = GetUpdateSql("SKV", oProps, strAddCriteria)
        End If

        ExecuteNonQuery(DataConn, strSQL)
    End Sub

    ''' <summary>
    ''' Returns Nothing when no SKV row has the given QuoteRef; otherwise it returns an input filled
    ''' from the row, plus the quote reference data and three clients.
    ''' </summary>
    Public Function SKV_QuoteGet(ByVal quoteId As Int32) As SKV_Input


        Dim quoteInput As SKV_Input = Nothing

        Dim strSQL As String = "SELECT * FROM [SKV] WHERE QuoteRef = " & quoteId.ToString()
        Dim dr As OleDbDataReader = ExecuteReader(DataConn, strSQL)

        ' Only the first matching row is read.
        If dr.HasRows AndAlso dr.Read() Then
            quoteInput = New SKV_Input()
            quoteInput.CalculationBasis = ReadAsInt32(dr("CalcBasedOn"))
            quoteInput.PremiumFrequency = ReadAsInt32(dr("PremiumFrequency"))
            quoteInput.PolicyTerm = ReadAsInt32(dr("LengthOfTerm"))
            quoteInput.WholeOfLife = ReadAsInt32(dr("WholeOfLife"))

            quoteInput.CalculationBasisAmount = ReadAsDecimal(dr("Premium"))
            quoteInput.IndexationRate = ReadAsString(dr("DynamicRate"))
            quoteInput.IsDualLife = ReadAsBoolean(dr("DualLife"))
            quoteInput.Life1TotalBenefitsRatio = ReadAsInt32(dr("RatioFirstLife"))
            quoteInput.Life1SumAssuredLifeCover = ReadAsDecimal(dr("LifeCoverFirstLife"))
            quoteInput.Life1SumAssuredSeriousIllness = ReadAsDecimal(dr("SeriousIllnessFirstLife"))
            quoteInput.Life1LifeCoverRatio = ReadAsInt32(dr("LifePercentFirstLife"))
            quoteInput.Life1SeriousIllnessRatio = ReadAsInt32(dr("SeriousIllPercentFirstLife"))
            quoteInput.Life1WOP = ReadAsInt32(dr("WOPFirstLife"))
            quoteInput.Life1Percent = ReadAsInt32(dr("LoadFirstLifePercent"))
            quoteInput.Life1PerMille = ReadAsInt32(dr("LoadFirstLifePercentPerMille"))
            quoteInput.Life1MillYears = ReadAsInt32(dr("LoadFirstLifePerMilleYears"))
            quoteInput.Life1SeriousIllnessPercent = ReadAsInt32(dr("LoadFirstSIPercent"))
            quoteInput.Life1WOPPercent = ReadAsInt32(dr("WOPLoad"))
            quoteInput.Life1CoverOption = ReadAsInt32(dr("CoverTypeLife1"))
            quoteInput.Life1CDB = ReadAsInt32(dr("CDBFirstLife"))
            quoteInput.Life1LLDB = CType(ReadAsInt32(dr("LLDBFirstLife")), Short)
            ' The stored id is narrowed to Int16 with CType, which throws OverflowException for
            ' values outside -32768 to 32767.
            quoteInput.LifeAssured1.OccupationDetails.OccupationId = CType(ReadAsInt32(dr("OccupationLife1")), Int16)

            quoteInput.Life1CDBPercent = ReadAsInt32(dr("LoadFirstCDBPercent"))

            quoteInput.Life1SumAssuredCDB = ReadAsDecimal(dr("CDBAmountFirstLife"))
            quoteInput.CalculationBasisAmount = ReadAsDecimal(dr("Premium"))

            ' On a single-life quote the second-life columns are not read, and those properties
            ' keep whatever a new SKV_Input starts with.
            If quoteInput.IsDualLife Then
                quoteInput.Life2TotalBenefitsRatio = ReadAsInt32(dr("RatioSecondLife"))
                quoteInput.Life2SumAssuredLifeCover = ReadAsDecimal(dr("LifeCoverSecondLife"))

                quoteInput.Life2SumAssuredSeriousIllness = ReadAsDecimal(dr("SeriousIllnessSecondLife"))
                quoteInput.Life2LifeCoverRatio = ReadAsInt32(dr("LifePercentSecondLife"))
                quoteInput.Life2SeriousIllnessRatio = ReadAsInt32(dr("SeriousIllPercentSecondLife"))
                quoteInput.Life2Percent = ReadAsInt32(dr("LoadSecondLifePercent"))
                quoteInput.Life2PerMille = ReadAsInt32(dr("LoadSecondLifePercentPerMille"))
                quoteInput.Life2MillYears = ReadAsInt32(dr("LoadSecondLifePerMilleYears"))
                quoteInput.Life2SeriousIllnessPercent = ReadAsInt32(dr("LoadSecondSIPercent"))

                quoteInput.Life2CoverOption = ReadAsInt32(dr("CoverTypeText2"))

                quoteInput.Life2SumAssuredCDB = ReadAsDecimal(dr("CDBAmountSecondLife"))

                quoteInput.Life2CDB = ReadAsInt32(dr("CDBSecondLife"))
                quoteInput.Life2LLDB = CType(ReadAsInt32(dr("LLDBSecondLife")), Short)
                quoteInput.LifeAssured2.OccupationDetails.OccupationId = CType(ReadAsInt32(dr("OccupationLife2")), Int16)

                quoteInput.Life2CDBPercent = ReadAsInt32(dr("LoadSecondCDBPercent"))
            End If
        End If
        ' The reader and DataConn are closed before QuoteRefGet and ClientsGet are called below.
        dr.Close()
        DataConn.Close()

        If quoteInput IsNot Nothing Then
            ' QuoteRefGet must come first, because the ClientId passed to ClientsGet is not read
            ' from the SKV row above.
            QuoteRefGet(quoteId, quoteInput)
            Dim oClientsList As List(Of QuariNia.Contacts.Client) = ClientsGet(quoteInput.ClientId)
            ' The client list is taken by position: index 0 is the policy owner, 1 the first life
            ' and 2 the second life. A list with fewer than three entries raises
            ' ArgumentOutOfRangeException.
            quoteInput.PolicyOwner = oClientsList(0)
            quoteInput.LifeAssured1 = oClientsList(1)
            quoteInput.LifeAssured2 = oClientsList(2)

            ' Both lives are flagged as needing occupation details, including the second life on a
            ' single-life quote.
            quoteInput.LifeAssured1.IsOccupationDetailsRequired = True
            quoteInput.LifeAssured2.IsOccupationDetailsRequired = True

        End If


        Return quoteInput
    End Function

    ''' <summary>
    ''' Returns the SKV occupations in ListOrder order from ResourceConn. When the table has no rows
    ''' it returns an empty list, not Nothing.
    ''' </summary>
    Public Function SKV_OccupationsGet() As List(Of OccupationSKV)
        Dim ol As New List(Of OccupationSKV)
        Dim oc As OccupationSKV

        Dim strSQL As String = "SELECT OccupationId, Occupation, [SKV_Class] FROM [GFV_SKV_OccupationList] ORDER BY ListOrder;"
        Dim dr As OleDbDataReader = ExecuteReader(ResourceConn, strSQL)
        If dr.HasRows Then
            Do While dr.Read()
                oc = New OccupationSKV()
                oc.OccupationId = CType(ReadAsInt32(dr("OccupationId")), Int16)
                oc.Occupation = ReadAsString(dr("Occupation"))
                ' The SKV_Class column becomes OccupationClass, and like the id it is narrowed to
                ' Int16.
                oc.OccupationClass = CType(ReadAsInt32(dr("SKV_Class")), Int16)
                ol.Add(oc)
            Loop
        End If
        dr.Close()
        ResourceConn.Close()

        Return ol
    End Function

#End Region

#Region "GENERATION BASIC PLUS"


    Public Sub GNR_QuoteSave(ByVal quoteInput As GNR_Input)
        Dim bNewQuote As Boolean = (quoteInput.QuoteRef = 0)
        ' Occupation details are required only when a BU or WOP benefit is chosen. The flag is set
        ' before the clients are saved, so the stored life assured carries it.
        quoteInput.LifeAssured.IsOccupationDetailsRequired = (quoteInput.BUBenefit.HasBenefit Or quoteInput.WOPBenefit.HasBenefit)

        'Save client(s)
        ClientsSave(quoteInput.PolicyOwner, quoteInput.LifeAssured, Nothing)

        ' This mirrors SKV_QuoteSave: the quote reference is saved after the clients and before
        ' any GNR, fund or benefit rows.
        QuoteRefSave(quoteInput)

        Dim oProps As New StringDictionary()
        If bNewQuote Then
            AddFieldValue("QuoteRef", quoteInput.QuoteRef, oProps)
        End If

        AddFieldValue("FENTATIAPercent", quoteInput.FENTATIAFundPercentage, oProps)
        AddFieldValue("GuaranteePeriod", quoteInput.GuaranteedPeriod, oProps)
        AddFieldValue("WOPPerc", quoteInput.WOPBenefit.PercentAdd, oProps)
        ' Enum-typed values such as this one are stored as their integer value through CInt.
        AddFieldValue("WOPIndexation", CInt(quoteInput.WOPBenefit.IndexationRate), oProps)
        AddFieldValue("QuoteOption", CInt(quoteInput.PremiumType), oProps)
        AddFieldValue("CalcBasedOnOption", CInt(quoteInput.CalculationBasis), oProps)
        AddFieldValue("CalcBasedOnValueRet", quoteInput.CalculationBasisAmount, oProps)
        AddFieldValue("PremiumPayFreq", quoteInput.PremiumFrequency, oProps)
        AddFieldValue("CommissionSacrifice", CInt(quoteInput.BrokerCommissionCode), oProps)
        AddFieldValue("SinglePremiumValue", quoteInput.SinglePremium, oProps)
        AddFieldValue("SelectedOption", quoteInput.DurationCode, oProps)
        AddFieldValue("InsurancePeriodValue", quoteInput.RetirementAgeOrTerm, oProps)
        AddFieldValue("ShortPremiumPayCheck", quoteInput.ShortPaymentTermCheck, oProps)
        AddFieldValue("ShortPremPeriod", quoteInput.ShortenedPremiumPaymentTerm, oProps)
        AddFieldValue("IllustrationOption", quoteInput.FundGrowthGroupText, oProps)
        AddFieldValue("IllustrationValue", quoteInput.FundGrowthRateText, oProps)
        AddFieldValue("DynamicRate", quoteInput.IndexationRate, oProps)
        AddFieldValue("InflationValue", quoteInput.InflationRate, oProps)
        AddFieldValue("ContributionRelease", quoteInput.WOPBenefit.HasBenefit, oProps)

        ' With no payment mode, the column is left out of the field set entirely rather than
        ' written as null, unlike BUBenefitId below.
        If quoteInput.spPaymentMode.HasValue Then
            AddFieldValue("spPaymentMode", CInt(quoteInput.spPaymentMode.Value), oProps)
        End If

        AddFieldValue("APMpercent", quoteInput.APMFundPercentage, oProps)
        AddFieldValue("FundGrowthRateType", CInt(quoteInput.FundGrowthRateType), oProps)
        ' FundSelection is read through .Value with no HasValue check, so it must hold a value; an
        ' empty Nullable throws InvalidOperationException here.
        AddFieldValue("FundSelection", CInt(quoteInput.FundSelection.Value), oProps)
        AddFieldValue("AnnuityType", CInt(quoteInput.AnnuityType), oProps)


        ' On a new quote with an empty fund list SaveFunds is not called. On an existing quote it
        ' is always called, so the stored fund rows follow the current list.
        If quoteInput.Funds.Count > 0 OrElse Not bNewQuote Then
            ' Fund rows are keyed on the QuoteRef already in the input, and they are written
            ' before the main GNR row.
            SaveFunds(quoteInput.QuoteRef, quoteInput.Funds)
        End If

        ClientsSave(quoteInput.PolicyOwner, quoteInput.LifeAssured, Nothing)


        ' Any BU benefit row is written before the GNR row, so its id can be placed in the GNR
        ' row's BUBenefitId column.
        Dim strSQL As String
        If bNewQuote Then
            ' A new quote without a BU benefit adds no BUBenefitId value, so the insert leaves
            ' that column out.
            If quoteInput.BUBenefit.HasBenefit Then
                Dim iBuBenefitId As Integer = Insert_BUBenefit(quoteInput.BUBenefit)
                AddFieldValue("BUBenefitId", iBuBenefitId, oProps)
            End If

            strSQL = GetInsertSql("GenerationBasicPlus", oProps)
        Else
            'INSERT / UPDATE BUBenefits 
            If quoteInput.BUBenefit.HasBenefit Then
                ' An ID above 0 means the benefit row already exists; it is updated in place and
                ' the BUBenefitId column is left as stored. An existing quote gaining a BU benefit
                ' for the first time has ID 0, so a new row is inserted and its id written into
                ' the quote.
                If quoteInput.BUBenefit.ID > 0 Then
                    Update_BUBenefit(quoteInput.BUBenefit)
                Else
                    Dim iBuBenefitId As Integer = Insert_BUBenefit(quoteInput.BUBenefit)
                    AddFieldValue("BUBenefitId", iBuBenefitId, oProps)
                End If
            Else
                ' When the benefit is removed, only the link is cleared to null; the benefit row
                ' itself is not deleted in this method.
                AddNullFieldValue("BUBenefitId", oProps)
            End If

            Dim strAddCriteria As String = " WHERE [QuoteRef] = " & quoteInput.QuoteRef.ToString()
            strSQL = GetUpdateSql("GenerationBasicPlus", oProps, strAddCriteria)
        End If

        ExecuteNonQuery(DataConn, strSQL)
    End Sub

    ''' <summary>
    ''' Reads every fund row for the quote, casting Type to FundType and keeping the percentage.
    ''' Returns an empty list when there are none. Only the reader is closed here, not DataConn.
    ''' </summary>
    Private Function GetFunds(ByVal quoteRef As Integer) As List(Of Fund)
        Dim strSql As String = "SELECT * FROM [FUNDS] WHERE quoteref =" & quoteRef
        Dim dr As OleDbDataReader = ExecuteReader(DataConn, strSql)
        Dim oFundsList As New List(Of Fund)

        If dr.HasRows Then
            Do While dr.Read()
                Dim oFund As New Fund()
                oFund.type = CType(ReadAsInt32(dr("Type")), FundType)
                oFund.percentage = ReadAsInt32(dr("percentage"))
                oFundsList.Add(oFund)
            Loop

        End If
        dr.Close()

        Return oFundsList
    End Function

    ''' <summary>
    ''' Insert Funds selected and their Percentage
    ''' </summary>
    Private Sub SaveFunds(ByVal quoteRef As Integer, ByVal funds As List(Of Fund))
        Dim strSql As String = String.Empty

        ' The stored funds are replaced wholesale: all rows for the quote are deleted, then one
        ' row is inserted per fund. For example, a two-fund list produces one DELETE and two
        ' INSERTs, and an empty list leaves the quote with no fund rows.
        strSql = "DELETE * FROM [FUNDS] WHERE quoteref=" & quoteRef
        ExecuteNonQuery(DataConn, strSql)

        For Each fund As Fund In funds
            ' Values are concatenated straight into the statement, so quoteRef, type and
            ' percentage must all render as plain numbers.
            strSql = "INSERT INTO Funds ([quoteRef], " & _
                                      " [Type], " & _
                                      " [percentage] " & _
                                      ") VALUES " & _
                                      " (" & quoteRef & "," & _
                                      fund.type & "," & _
                                      fund.percentage & _
                                     ")"
            ExecuteNonQuery(DataConn, strSql)
        Next fund

    End Sub

#End Region

End Module
