' Reads the GIR rate tables from an OLE DB database into mostly shared fields only once, then
' narrows them to each quote. ReadInRates is the entry point: Load opens the connection and fills
' deallocation rates, coverage cobes, surrender factors, global properties, funds, growth rates
' and withdrawal rates. Filter then calls the growth-rate filter with "GIR" and picks the
' deallocation rate for the quote's commission option. Calculation code reads the results through
' the shared fields, the lookup functions and the fee getters. Because loading happens once, the
' fund list keeps the product version of the first quote that triggered it.
Imports System
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports log4net
Imports System.Reflection
Imports Cl = SyraNor.Quotes.MivoTec
Imports Do_ = SyraNor.Quotes.DataAccess
Imports DO_Enums = SyraNor.Quotes.DataAccess.Enumerators

Public Class Rates
    Protected Shared log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Set only after every loader succeeds; if one throws, the connection is still closed and the
    ''' next ReadInRates tries the whole load again.
    ''' </summary>
    Private Shared areLoaded As Boolean = False
    ''' <summary>
    ''' These four values come from GIR_Properties and are overwritten by each of its rows, so the
    ''' last row wins.
    ''' </summary>
    Friend Shared PolicyFeeInflation As Double
    Friend Shared AnnualPolicyFee As Decimal
    Public Shared DeferralBonusRate As Double
    Public Shared BidOfferSpread As Double
    ''' <summary>
    ''' Per instance while areLoaded is shared, so only the Rates instance that performs the first
    ''' Load calls objGrowthRates.Load.
    ''' </summary>
    Friend objGrowthRates As New ObtaTec.ClsGrowthRates
    Private _RatesDBName As String
    Public Property RatesDBName() As String
        Get
            Return Me._RatesDBName
        End Get
        Set(ByVal value As String)
            Me._RatesDBName = value
        End Set
    End Property

    Private _RatesDBPath As String
    Public Property RatesDBPath() As String
        Get
            Return Me._RatesDBPath
        End Get
        Set(ByVal value As String)
            Me._RatesDBPath = value
        End Set
    End Property

    Private _RatesDBPassword As String
    Public Property RatesDBPassword() As String
        Get
            Return Me._RatesDBPassword
        End Get
        Set(ByVal value As String)
            Me._RatesDBPassword = value
        End Set
    End Property

    ''' <summary>
    ''' Shared and rewritten by each Filter, so it holds the value for the most recently filtered
    ''' quote.
    ''' </summary>
    Friend Shared DeallotcationRate As Double
    Public VersionNo As Integer

    ''' <summary>
    ''' Returns -1 for a cobe not listed in GIR_Cobes and the highest listed VersionNo for an empty
    ''' cobe; with duplicate cobes the first row wins. Needs LoadCoverageCobes to have run, because
    ''' the list is unset or empty before then.
    ''' </summary>
    Private Shared Function GetProductVersion(ByVal Cobe As String) As Double
        Dim ProductVersion As Double = -1
        If Cobe = String.Empty Then
            ProductVersion = LatestVersionNumber
        ElseIf CoverageCobeList.Exists(Function(cc) cc.Cobe = Cobe) Then
            ProductVersion = CoverageCobeList.Find(Function(cc) cc.Cobe = Cobe).VersionNo
        End If
        Return ProductVersion
    End Function

    ''' <summary>
    ''' An empty cobe always counts as GIR here, since LatestVersionNumber starts at 0 and only
    ''' rises, so it can never be -1.
    ''' </summary>
    Friend Shared Function IsGIRCobe(ByVal cobe As String) As Boolean
        Return GetProductVersion(cobe) <> -1
    End Function

    Private Shared _SurrenderFactors As List(Of Double)
    Private Shared dtDeallocationRates As New DataTable
    Private Shared DeallocationRates As List(Of DeallocationRate)
    Private Shared CoverageCobeList As List(Of CoverageCobe)
    Private Shared WithDrawalRates As List(Of WithDrawalRate)
    Friend Shared Funds As List(Of Fund)
    Private Shared LatestVersionNumber As Double

    ''' <summary>
    ''' Factors are stored in ascending Year order, so list index 0 holds the earliest year's
    ''' factor.
    ''' </summary>
    Private Sub Load_SurrenderFactors(ByVal objDataAccess As OleDbConnection)
        Rates._SurrenderFactors = New List(Of Double)
        Rates._SurrenderFactors.Clear()
        Dim sCMD As String
        Dim dt As DataTable
        sCMD = "Select * from GIR_SurrenderFactors order by Year ASC"
        dt = New DataTable
        dt = Do_.OleDbUtils.ExecuteTable(objDataAccess, sCMD)
        For Each objRow As DataRow In dt.Rows
            Rates._SurrenderFactors.Add(Do_.OleDbUtils.ReadAsDouble(objRow("Factor")))
        Next
    End Sub

    ''' <summary>
    ''' An empty table leaves the previous or default values in place.
    ''' </summary>
    Private Sub Load_GIRProperties(ByVal objDataAccess As OleDbConnection)
        Dim sCMD As String
        Dim dt As DataTable
        sCMD = "Select * from GIR_Properties"
        dt = New DataTable
        dt = Do_.OleDbUtils.ExecuteTable(objDataAccess, sCMD)
        For Each objRow As DataRow In dt.Rows
            Rates.PolicyFeeInflation = Do_.OleDbUtils.ReadAsDouble(objRow("PolicyFeeInflation"))
            Rates.AnnualPolicyFee = Do_.OleDbUtils.ReadAsDecimal(objRow("AnnualPolicyFee"))
            Rates.DeferralBonusRate = Do_.OleDbUtils.ReadAsDouble(objRow("DeferralBonusRate"))
            Rates.BidOfferSpread = Do_.OleDbUtils.ReadAsDouble(objRow("BidOfferSpread"))
        Next
    End Sub

    ''' <summary>
    ''' Load must run first: Filter works on the deallocation table and growth rates that Load
    ''' fills.
    ''' </summary>
    Friend Sub ReadInRates(ByVal quote As Quote)
        Me.Load(quote)
        Me.Filter(quote)
    End Sub


    Private Sub Load(ByVal quote As Quote)
        log.Debug("Enter: " & MethodBase.GetCurrentMethod().ToString())
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Try
            If Not areLoaded Then
                log.Info(String.Format("Perfstats : LOAD_RATES_FLAG, GIR, {0}", MethodBase.GetCurrentMethod().ToString()))
                Dim objDataAccess As OleDbConnection
                objDataAccess = Do_.OleDbUtils.GetMdbConn(Me.RatesDBPath & "\" & Me.RatesDBName, Me.RatesDBPassword, False) 'Create Data Access Object
                objDataAccess.Open()
                Try
                ' LoadDeallocationRate also replaces CoverageCobeList with an empty list, so it
                ' has to come before LoadCoverageCobes, which GetProductVersion needs filled.
                LoadDeallocationRate(objDataAccess)
                LoadCoverageCobes(objDataAccess)
                Load_SurrenderFactors(objDataAccess)
                Load_GIRProperties(objDataAccess)
                ' An unknown cobe yields -1, so LoadFunds then selects only fund rows whose
                ' VersionNo is -1.
                Dim ProductVersion As Double = GetProductVersion(quote.Cobe)
                LoadFunds(objDataAccess, ProductVersion)
                objGrowthRates.Load(objDataAccess)
                LoadWithdrawalRates(objDataAccess)
                Finally
                    objDataAccess.Close()
                End Try
                objDataAccess = Nothing
                areLoaded = True
            End If
        Finally
            sw.Stop()
            log.Info(String.Format("Perfstats : LOAD_RATES, GIR, {0}, {1}", MethodBase.GetCurrentMethod().ToString(), sw.ElapsedMilliseconds))
            log.Debug("Exit: " & MethodBase.GetCurrentMethod().ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Runs for every quote, even when Load skipped the database.
    ''' </summary>
    Private Sub Filter(ByVal quote As Quote)
        log.Debug("Enter: " & MethodBase.GetCurrentMethod().ToString())
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Try
            objGrowthRates.Filter("GIR")
            FilterDeallocationRate(quote)
        Finally
            sw.Stop()
            log.Info(String.Format("Perfstats: FILTER_RATES, GIR, {0}, {1}", MethodBase.GetCurrentMethod().ToString(), sw.ElapsedMilliseconds))
            log.Debug("Exit: " & MethodBase.GetCurrentMethod().ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Indexes past the end give 0: with ten factors, index 10 returns 0. A negative index passes
    ''' the Count test and makes the list throw an ArgumentOutOfRangeException.
    ''' </summary>
    Friend Shared Function SurrenderFactors(ByVal index As Integer) As Double
        If Rates._SurrenderFactors.Count > index Then
            Return Rates._SurrenderFactors(index)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Keeps the whole table so FilterDeallocationRate can pick a column per quote.
    ''' </summary>
    Private Shared Sub LoadDeallocationRate(ByVal objDataAccess As OleDbConnection)
        CoverageCobeList = New List(Of GIRCalcEngine.CoverageCobe)
        CoverageCobeList.Clear()
        Dim sCMD As String
        sCMD = "Select * from GIR_DeallocationRate"
        dtDeallocationRates = Do_.OleDbUtils.ExecuteTable(objDataAccess, sCMD)
    End Sub

    ''' <summary>
    ''' The column is the one named after the commission option, so GIR_DeallocationRate needs
    ''' a column for each option. It is found by value, as an option with several names may print
    ''' as any of them. With several rows the last row's value wins.
    ''' </summary>
    Private Shared Sub FilterDeallocationRate(ByVal quote As Quote)
        Dim column As String = quote.InitialCommissionPercentage.ToString()
        For Each col As DataColumn In dtDeallocationRates.Columns
            If [Enum].IsDefined(GetType(DO_Enums.CommissionOptions), col.ColumnName) AndAlso
                [Enum].Parse(GetType(DO_Enums.CommissionOptions), col.ColumnName) = quote.InitialCommissionPercentage Then column = col.ColumnName
        Next
        ' With no rows DeallotcationRate keeps the previous quote's value; with rows but no column
        ' matching the option, the DataRow indexer throws an ArgumentException.
        For Each objRow As DataRow In dtDeallocationRates.Rows
            GIRCalcEngine.Rates.DeallotcationRate = Do_.OleDbUtils.ReadAsDouble(objRow(column))
        Next
    End Sub

    ''' <summary>
    ''' FundIndex is a position in Funds, which follows the row order of the GIR_Funds query; an
    ''' index outside the list throws an ArgumentOutOfRangeException.
    ''' </summary>
    Friend Function GetSP_FundMgmtFee(ByVal quote As Quote) As Double
        Return Funds(quote.FundIndex).ManagementFee
    End Function

    Friend Function GetSP_UnitCharge(ByVal quote As Quote) As Double
        Return Funds(quote.FundIndex).UnitCharge
    End Function

    ''' <summary>
    ''' Turns the fund's trailer management fee into a monthly figure, e.g. 0.6 becomes 0.05; quotes
    ''' without a trailer get 0.
    ''' </summary>
    Friend Function GetTrailerFee(ByVal quote As Quote) As Double
        If quote.IsTrailer = True Then
            Dim trailerFee As Double = Funds(quote.FundIndex).TrailerManagementFee
            trailerfee = trailerfee / 12
            Return trailerfee
        Else
            Return 0
        End If
    End Function


    Private Sub LoadCoverageCobes(ByVal objDataAccess As OleDbConnection)
        CoverageCobeList = New List(Of GIRCalcEngine.CoverageCobe)
        CoverageCobeList.Clear()
        Dim objcc As CoverageCobe
        Dim sCMD As String
        Dim dt As DataTable
        sCMD = "Select * from GIR_Cobes"
        dt = New DataTable
        dt = Do_.OleDbUtils.ExecuteTable(objDataAccess, sCMD)
        For Each objRow As DataRow In dt.Rows
            objcc = New GIRCalcEngine.CoverageCobe
            objcc.CommissionOption = Do_.OleDbUtils.ReadAsCommissionOption(objRow("CommissionOption"))
            objcc.IsGuaranteed = Do_.OleDbUtils.ReadAsBoolean(objRow("IsGuaranteed"))
            objcc.HasTrailer = Do_.OleDbUtils.ReadAsBoolean(objRow("HasTrailer"))
            objcc.VersionNo = Do_.OleDbUtils.ReadAsDouble(objRow("VersionNo"))
            ' LatestVersionNumber is never reset, so it ends as the highest VersionNo seen, or 0
            ' if none is positive.
            If objcc.VersionNo > LatestVersionNumber Then
                LatestVersionNumber = objcc.VersionNo
            End If
            objcc.Cobe = Do_.OleDbUtils.ReadAsString(objRow("Cobe"))
            CoverageCobeList.Add(objcc)
        Next
    End Sub

    ''' <summary>
    ''' Age and Rate are converted implicitly from the row objects, so a null in either column
    ''' throws an InvalidCastException.
    ''' </summary>
    Public Sub LoadWithdrawalRates(ByVal objDataAccess As OleDbConnection)
        Dim sCMD As String
        Dim dt As New DataTable
        Dim objWithdrawalRate As GIRCalcEngine.WithDrawalRate
        WithDrawalRates = New List(Of GIRCalcEngine.WithDrawalRate)
        sCMD = "SELECT * FROM GIR_WithdrawalRates"
        dt = Do_.OleDbUtils.ExecuteTable(objDataAccess, sCMD)
        For Each objRow As DataRow In dt.Rows
            objWithdrawalRate = New GIRCalcEngine.WithDrawalRate
            objWithdrawalRate.Age = objRow("Age")
            objWithdrawalRate.Rate = objRow("Rate")
            WithDrawalRates.Add(objWithdrawalRate)
        Next
    End Sub

    ''' <summary>
    ''' Needs an exact age match and takes the first row for duplicate ages; an age with no row
    ''' leaves Rate as Nothing and the next line throws a NullReferenceException.
    ''' </summary>
    Friend Shared Function GetWithdrawalRate(ByVal age As Integer) As Double
        Dim Rate = WithDrawalRates.Find(Function(wd) wd.Age = age)
        Return Rate.Rate
    End Function

    Public Sub LoadFunds(ByVal objDataAccess As OleDbConnection, ByVal VersionNo As Double)
        Dim sCMD As String
        Dim dt As New DataTable
        Dim objFund As GIRCalcEngine.Fund
        sCMD = "SELECT * FROM GIR_Funds Where VersionNo=?"
        Using cmd As New OleDbCommand(sCMD, objDataAccess)
            ' OLE DB binds parameters by position to the ? placeholder, so the parameter name is
            ' not used for matching.
            cmd.Parameters.AddWithValue("@VersionNo", VersionNo)
            Using da As New OleDbDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        ' No ORDER BY is given, so list positions follow the order the database returns the rows
        ' in.
        Funds = New List(Of GIRCalcEngine.Fund)
        For Each objRow As DataRow In dt.Rows
            objFund = New GIRCalcEngine.Fund
            objFund.id = objRow("Id")
            objFund.Name = objRow("Name")
            objFund.Index = objRow("index")
            objFund.ManagementFee = objRow("ManagementFee")
            objFund.TrailerManagementFee = objRow("TrailerManagementFee")
            objFund.UnitCharge = objRow("UnitCharge")
            objFund.TrailerUnitCharge = objRow("TrailerUnitCharge")
            objFund.Code = objRow("Code")
            Funds.Add(objFund)
        Next
        ' Clears only the local parameter and does not close or dispose the connection.
        objDataAccess = Nothing
    End Sub
End Class
