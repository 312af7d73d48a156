' Supplies the SKV engine's rate constants and per-age rate lookups. Read must run before GetRate.
' Load opens one OleDb connection to the Access file, fills both the SKV rate table and the growth
' rates through it, and closes it. Filter then narrows the growth rates to the SKV set. GetRate
' only reads the in-memory table, choosing a column from the rate type and the smoker, LLDB and
' waiver flags.
Imports SyraNor.Quotes.MivoTec.ObtaTec
Imports SyraNor.Quotes.MivoTec.SKVCalcEngine.Enumerators

Friend Class Rates

    Public Const CDB_OccCls3_Load As Double = 1.5
    Public Const CDB_OccCls4_Load As Integer = 2
    Public Const CDB_maxSA_per_SI As Double = 0.01

    ''' <summary>
    ''' Held as a percentage figure (1.5 for 1.5%), whereas GrowthRate and BonusRate are held as
    ''' fractions.
    ''' </summary>
    Public Const Fund_Management_PercFee As Double = 1.5 '1.5%
    Public Const GrowthRate As Double = 0.06 '6% fund growth for LifetimeClass
    Public Const DebtRate As Integer = 0
    Public Const BonusRate As Double = 0.05 '5% simple annual bonus rate
    Public Const BidOfferSpread As Double = 0.95 'Bid/Offer Spread 5%.

    Public Const polfeeinf As Double = 0.03 '3%

    Public Const WoP_Rate_NoInf As Double = 0.06
    Public Const WoP_Rate_Inf As Double = 0.06

    Private objSKVRates As New SKVRates
    Friend m_objGrowthRates As New ClsGrowthRates
    Friend Property RatesDBPath As String
    Friend Property RatesDBPassword As String
    Friend Property RatesDBName As String
    Friend bErrorWithRates As Boolean = False
    Private AreLoaded As Boolean = False
    ''' <summary>
    ''' Shared, so every Rates instance logs through one logger named after this class.
    ''' </summary>
    Protected Shared log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)


    Private Sub Load()
        log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
        Dim stpMain As Stopwatch = Stopwatch.StartNew()
        Dim mcnn As System.Data.OleDb.OleDbConnection = Nothing
        Try
            If AreLoaded = False Then
                log.Info(String.Format("Perfstats : LOAD_RATES_FLAG, SKV, {0}", System.Reflection.MethodBase.GetCurrentMethod.ToString))
                ' RatesDBPath, RatesDBName and RatesDBPassword must be set before Read, since the
                ' file path is built here by joining them with a backslash.
                mcnn = SyraNor.Quotes.DataAccess.OleDbUtils.GetMdbConn(RatesDBPath & "\" & RatesDBName, RatesDBPassword, False)
                mcnn.Open()

                ' Both loads share the one open connection, so they must stay between Open and
                ' Close.
                objSKVRates.Load(mcnn)
                m_objGrowthRates.Load(mcnn)


                mcnn.Close()


                ' Clearing the reference after a normal Close stops the Finally block from closing
                ' it a second time.
                mcnn = Nothing

            End If
        Finally
            ' Reached with a live connection only when opening or loading threw, so the connection
            ' is closed while the exception propagates.
            If mcnn IsNot Nothing Then
                mcnn.Close()
            End If
            stpMain.Stop()
            log.Info(String.Format("Perfstats : LOAD_RATES, SKV, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod.ToString, stpMain.ElapsedMilliseconds))
            log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
        End Try
    End Sub

    Private Sub Filter()
        log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
        Dim stpMain As Stopwatch = Stopwatch.StartNew()
        Try
            ' Works on growth rates already loaded, so Load must have run first.
            m_objGrowthRates.Filter("SKV")
        Finally
            stpMain.Stop()
            log.Info(String.Format("Perfstats : FILTER_RATES, SKV, {0} call time in ms = {1}", System.Reflection.MethodBase.GetCurrentMethod.ToString, stpMain.ElapsedMilliseconds))
            log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
        End Try

    End Sub

    Friend Sub Read()
        Load()
        Filter()
    End Sub

    ''' <summary>
    ''' The age is used directly as the key into the SKV rate table, so it must be one the table
    ''' holds. smok = 1 selects non-smoker rates and any other value selects smoker rates. LLDB = 1
    ''' selects the LLDB columns for SI and Acc. The ByRef arguments are only read.
    ''' </summary>
    Friend Function GetRate(ByRef RateTable As RateType, ByRef age As Integer, ByRef smok As Integer, ByRef LLDB As Integer, ByVal mvarwop As Integer, ByVal IndexationAmount As Double, ByVal mvarloadwopper As Double) As Double
        Dim calcage As Integer = age
        Dim ans As Double
        Dim v As Double
        Select Case RateTable
            Case RateType.SI
                If LLDB = 1 Then
                    If smok = 1 Then
                        v = objSKVRates.SKVRates(calcage).LLDB_NonSmoker_Rate
                    Else
                        v = objSKVRates.SKVRates(calcage).LLDB_Smoker_Rate
                    End If
                Else
                    If smok = 1 Then
                        v = objSKVRates.SKVRates(calcage).CI_NonSmoker_Rate
                    Else
                        v = objSKVRates.SKVRates(calcage).CI_Smoker_Rate
                    End If
                End If

            Case RateType.Acc
                If LLDB = 1 Then
                    If smok = 1 Then
                        v = objSKVRates.SKVRates(calcage).Accelerated_NonSmoker_LLDB_Rate
                    Else
                        v = objSKVRates.SKVRates(calcage).Accelerated_Smoker_LLDB_Rate
                    End If
                Else
                    If smok = 1 Then
                        v = objSKVRates.SKVRates(calcage).Accelerated_NonSmoker_Rate
                    Else
                        v = objSKVRates.SKVRates(calcage).Accelerated_Smoker_Rate
                    End If
                End If

            Case RateType.Life
                If smok = 1 Then
                    v = objSKVRates.SKVRates(calcage).Life_NonSmoker_Rate
                Else
                    v = objSKVRates.SKVRates(calcage).Life_Smoker_Rate
                End If
            Case RateType.wop
                ' The waiver rate is 0 unless mvarwop is 1. Otherwise the base rate is raised by
                ' mvarloadwopper percent, so a base of 0.5 with a load of 20 gives 0.5 * 1.2 =
                ' 0.6. An IndexationAmount of exactly 0 picks the non-inflation column.
                If mvarwop = 1 Then
                    If IndexationAmount = 0 Then
                        v = objSKVRates.SKVRates(calcage).WOP_NonInflation * (1 + mvarloadwopper / 100)

                    Else
                        v = objSKVRates.SKVRates(calcage).WOP_Inflation * (1 + mvarloadwopper / 100)
                    End If
                Else
                    v = 0
                End If
            Case RateType.CDb
                v = objSKVRates.SKVRates(calcage).CDB_Rate
        End Select


        'Assign the value v to the return value of the function
        ans = v
        ' A RateType outside the five cases leaves v at its default, so the result is 0.
        GetRate = ans

    End Function

End Class
