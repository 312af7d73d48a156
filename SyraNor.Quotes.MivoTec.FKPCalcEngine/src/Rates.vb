' Loads product rates from an OLE DB rates database once per process and applies them to each
' quote. ReadInRates is the entry point. On the first call, load reads growth rates, product
' properties, basic and projected mortality, cobes and fund charges, closes the connection and
' sets a shared flag. Filter then runs on every call: it reapplies the quote's growth selection,
' copies fund details onto the quote's funds, and picks an annuity interest rate from the quote's
' PolicyTermInMonths. That value should already have been set by Quote.PrepareQuoteForCalculation;
' otherwise it is 0 and the lowest band applies.
Imports System.Reflection
Imports System.Collections.Generic
Imports SyraNor.Quotes.DataAccess

Imports SyraNor.Quotes.MivoTec.ObtaTec
Imports log4net

Friend Class Rates
    Public Const SP_FENTATIA As Short = 15

    Friend RatesDBName As String 'Holds the name of the Rates database / e.g. "ILCRates.MDB"
    Friend RatesDBPath As String 'Holds the path to the rates DB
    Friend RatesDBPassword As String 'Holds the DB Password
    Friend MortailityRates_Basic As ObtaTec.BasicMortalityRates
    Friend MortailityRates_Projected As ObtaTec.ProjectedMortalityRates
    Friend MortailityRates_Guaranteed As ObtaTec.GuaranteedMortalityRates
    Friend RdRates As New ObtaTec.ClsRdRates

    ''' <summary>
    ''' Shared and overwritten by AssignAnnuityInterestRate on each Filter, so it holds the value
    ''' for the most recently filtered quote.
    ''' </summary>
    Friend Shared AnnuityInterestRate As Double
    ''' <summary>
    ''' These three values come from the first row of FKP_Properties during the one-time load.
    ''' </summary>
    Friend Shared BidOfferSpread As Double
    Friend Shared RenewalExpenseAnnuity As Double
    Friend Shared InitialExpenseAnnuity As Double
    ''' <summary>
    ''' Quote.AMP_FMC scales this by the quote's APMPercentage. For example, 50 gives 50 / 100 *
    ''' 0.0155 = 0.00775.
    ''' </summary>
    Friend Shared APM_FundManagementCharge As Double = 0.0155
    ''' <summary>
    ''' Reference fund list from FKP_FundCharges. AssignFundCharges searches it by code, so it must
    ''' be loaded before any quote is filtered.
    ''' </summary>
    Private Shared FundCharges As List(Of Fund)

    Public ReadOnly Property IllustratedAnnuityRate() As Double
        Get
            IllustratedAnnuityRate = AnnuityInterestRate
        End Get
    End Property

    ''' <summary>
    ''' Filled from FKP_Cobes and searched by GetCoverageCobe.
    ''' </summary>
    Private Shared CoverageCobesList As List(Of CoverageCobe)
    Protected Shared log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Once True, load skips the database entirely, so the shared tables are not re-read for the
    ''' life of the process.
    ''' </summary>
    Private Shared AreRatesLoaded As Boolean = False

    ''' <summary>
    ''' Penalty drops half a point each year, from 5% in year 0 to 3% in year 4. Year 5 onward, and
    ''' any negative year, falls to Case Else and returns 0.
    ''' </summary>
    Default Public ReadOnly Property PartialSurrenderPenaltyRate(ByVal Year As Integer) As Double
        Get
            Select Case Year
                Case 0
                    Return 0.05
                Case 1
                    Return 0.045
                Case 2
                    Return 0.04
                Case 3
                    Return 0.035
                Case 4
                    Return 0.03
                Case Else
                    Return 0
            End Select
        End Get
    End Property


    Public Sub New()
        MortailityRates_Basic = New ObtaTec.BasicMortalityRates
        MortailityRates_Guaranteed = New ObtaTec.GuaranteedMortalityRates
        MortailityRates_Projected = New ObtaTec.ProjectedMortalityRates
    End Sub

    ''' <summary>
    ''' Does database work only on the first successful call. The timing and log lines in Finally
    ''' run every time, even when the load is skipped.
    ''' </summary>
    Private Sub load(ByVal quote As Quote)
        log.Debug("Enter: " & MethodBase.GetCurrentMethod().ToString)
        Dim sw = Stopwatch.StartNew
        Try
            With Me
                If Rates.AreRatesLoaded = False Then
                    With .RdRates
                        log.Info(String.Format("Perfstats : LOAD_RATES_FLAG, FKP, {0}", MethodBase.GetCurrentMethod().ToString))
                        .PropGrowthSelection = CShort(quote.mvarGrowthSelection)
                        .RatesDBName = Me.RatesDBName
                        .RatesDBPath = Me.RatesDBPath
                        .RatesDBPassword = Me.RatesDBPassword
                    End With

                    ' The name, path and password set just above feed SetUpDataAccess. Every read
                    ' below goes through RdRates.DataAccess.
                    .RdRates.SetUpDataAccess()
                    .RdRates.GrowthRates.Load(.RdRates.DataAccess)

                    LoadProductProperties(.RdRates.DataAccess)

                    .MortailityRates_Basic.Load(.RdRates.DataAccess)

                    .MortailityRates_Projected.Load(.RdRates.DataAccess)

                    LoadCoverageCobes(.RdRates.DataAccess)
                    LoadFundCharges(.RdRates.DataAccess)

                    .RdRates.DataAccess.Close()

                    ' Set last, so an exception in any read leaves it False and the next call
                    ' attempts the whole load again.
                    AreRatesLoaded = True
                End If
            End With
        Finally
            sw.Stop()
            log.Info(String.Format("Perfstats : LOAD_RATES, FKP, {0}, {1}", MethodBase.GetCurrentMethod().ToString, sw.ElapsedMilliseconds))
            log.Debug("Exit: " & MethodBase.GetCurrentMethod().ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Matches each quote fund to the shared table by code and copies charge, name, order and asset
    ''' class onto it. It then sorts the quote's funds by that order value.
    ''' </summary>
    Private Sub AssignFundCharges(ByVal quote As Quote)
        Dim fc As New Fund
        If quote.Funds.Count > 0 Then
            For Each fd As Fund In quote.Funds
                fc = FundCharges.Find(Function(dr) dr.code = fd.code)

                fd.charge = fc.charge
                fd.name = fc.name
                fd.order = fc.order
                fd.assetClass = fc.assetClass
            Next
            quote.Funds.Sort(Function(x As Fund, y As Fund) x.order.CompareTo(y.order))
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the shared fund list from every row of FKP_FundCharges. The Value column becomes
    ''' charge.
    ''' </summary>
    Private Sub LoadFundCharges(ByVal objDataAccess As System.Data.OleDb.OleDbConnection)
        Dim _DataView As New DataTable
        Dim sqlstr As String
        Dim dr As DataRow
        Dim fc As Fund

        sqlstr = "Select * from FKP_FundCharges"
        Rates.FundCharges = New List(Of Fund)
        Rates.FundCharges.Clear()
        _DataView = OleDbUtils.ExecuteTable(objDataAccess, sqlstr)

        For Each dr In _DataView.Rows
            fc = New Fund
            fc.name = OleDbUtils.ReadAsString(dr("Name"))
            fc.code = OleDbUtils.ReadAsString(dr("Code"))
            fc.charge = OleDbUtils.ReadAsDouble(dr("Value"))
            fc.order = OleDbUtils.ReadAsInt32(dr("Order"))
            fc.assetClass = OleDbUtils.ReadAsString(dr("assetClass"))

            Rates.FundCharges.Add(fc)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the shared cobe list. The CommissionOptionEnum text is converted to the enum by
    ''' OleDbUtils.ReadAsCommissionOption.
    ''' </summary>
    Private Sub LoadCoverageCobes(ByVal objDataAccess As System.Data.OleDb.OleDbConnection)
        Dim _DataView As New DataTable
        Dim sqlstr As String
        Dim dr As DataRow
        Dim cc As CoverageCobe
        Rates.CoverageCobesList = New List(Of CoverageCobe)
        Rates.CoverageCobesList.Clear()

        sqlstr = "Select * from FKP_Cobes"
        _DataView = OleDbUtils.ExecuteTable(objDataAccess, sqlstr)

        For Each dr In _DataView.Rows
            cc = New CoverageCobe
            cc.CommissionOption = OleDbUtils.ReadAsCommissionOption(CStr(dr("CommissionOptionEnum")))
            cc.TextValue = CStr(dr("Cobe"))
            Rates.CoverageCobesList.Add(cc)
        Next

    End Sub

    ''' <summary>
    ''' List.Find returns the first match, so if the table has several rows for one option, only the
    ''' earliest row's text is used.
    ''' </summary>
    Friend Function GetCoverageCobe(ByVal CommissionOption As Quotes.DataAccess.Enumerators.CommissionOptions) As String
        With Me
            Return Rates.CoverageCobesList.Find(Function(p As CoverageCobe) p.CommissionOption = CommissionOption).TextValue
        End With
    End Function

    ''' <summary>
    ''' load must come before Filter, because Filter reads FundCharges, which load creates.
    ''' </summary>
    Friend Sub ReadInRates(ByVal quote As Quote)

        With Me

            .load(quote)

            .Filter(quote)

        End With
    End Sub

    Private Sub Filter(ByVal quote As Quote)
        With Me

            With .RdRates
                ' Reapplied here because load sets PropGrowthSelection only on its first call.
                ' Without this, later quotes would keep the first quote's growth selection.
                .PropGrowthSelection = CShort(quote.mvarGrowthSelection)
                .GrowthRates.Filter("FKP")
            End With

            Call AssignFundCharges(quote)
            Call Me.AssignAnnuityInterestRate(quote)

        End With

    End Sub

    ''' <summary>
    ''' Bands the rate by policy term in months. Each test compares True with the condition, so it
    ''' behaves as a plain If. For example, 30 months fails &lt; 24, passes &lt; 36 and gives 1.15;
    ''' 60 months or more gives 1.6.
    ''' </summary>
    Private Sub AssignAnnuityInterestRate(ByVal quote As Quote)
        Dim validRange = True

        With Me
            If (validRange = (quote.PolicyTermInMonths < 24)) Then
                AnnuityInterestRate = 1
            ElseIf (validRange = (quote.PolicyTermInMonths < 36)) Then
                AnnuityInterestRate = 1.15
            ElseIf (validRange = (quote.PolicyTermInMonths < 48)) Then
                AnnuityInterestRate = 1.3
            ElseIf (validRange = (quote.PolicyTermInMonths < 60)) Then
                AnnuityInterestRate = 1.45
            Else
                AnnuityInterestRate = 1.6
            End If

        End With

    End Sub

    ''' <summary>
    ''' Only the first row is read, because Return leaves after it. An empty table leaves the three
    ''' shared values unchanged, which is 0 on the first load.
    ''' </summary>
    Private Shared Sub LoadProductProperties(ByVal objDataAccess As System.Data.OleDb.OleDbConnection)
        Dim _DataView As New DataTable
        Dim sqlstr As String
        Dim dr As DataRow

        sqlstr = "Select * from FKP_Properties"
        _DataView = OleDbUtils.ExecuteTable(objDataAccess, sqlstr)

        For Each dr In _DataView.Rows
            BidOfferSpread = OleDbUtils.ReadAsDouble(dr("BidOfferSpread"))
            RenewalExpenseAnnuity = OleDbUtils.ReadAsDouble(dr("RenewalExpenseAnnuity"))
            InitialExpenseAnnuity = OleDbUtils.ReadAsDouble(dr("InitialExpenseAnnuity"))
            Return
        Next
    End Sub

End Class
