' Computes quote figures for the GFV and GFP product types from the selections set on its
' properties. Calculate reads rates through a Rates instance and works out the annual and monthly
' benefit and the per-period premium from whichever amount the quote type names. It then fills the
' gross, loaded and annualised outputs. The helpers pass results to each other through instance
' state (rate, CIrate, LTCrate, dAnnualBenefit, dFreqPremium, dLoadFreqPremium), so they give
' meaningful values only in the order Calculate calls them. Frequency is held as months per
' payment, and each policy fee belongs to that period. GetCOBE and GetSumAssuredTable turn the
' same selections and results into a code string and a yearly table, and code lookups go to Rates.
Imports SyraNor.Quotes.DataAccess
Imports SyraNor.Quotes.DataAccess.Enumerators
Public Class GFVCalculator

    ''' <summary>
    ''' Frequencies are months between payments, so 12 / iFrequency is payments per year: quarterly
    ''' gives 12 / 3 = 4.
    ''' </summary>
    Public Const FREQ_MONTHLY As Integer = 1
    Public Const FREQ_QUARTERLY As Integer = 3
    Public Const FREQ_HALFYEARLY As Integer = 6
    Public Const FREQ_YEARLY As Integer = 12

    'Used only is GFP case.
    Public Const LOADED_FREQ_MONTHLY As Integer = 12
    ''' <summary>
    ''' Each LOADED_FREQ value is 12 divided by the matching FREQ value, which is payments per year.
    ''' GetLoadedAnnNetBenefit maps one set to the other.
    ''' </summary>
    Public Const LOADED_FREQ_QUARTERLY As Integer = 4
    Public Const LOADED_FREQ_HALFYEARLY As Integer = 2
    Public Const LOADED_FREQ_YEARLY As Integer = 1

    'Object and variables carrying user selection
    Public Benefits As Benefits

    Public Property bMale As Boolean
    Public Property bSmoke As Boolean
    Public Property iOccupationalGroup As Enumerators.GFVOccupationalGroup
    Public Property iAgeLast As Integer
    ''' <summary>
    ''' Holds one of the FREQ constants. Any other value makes GetPolicyFee and RenewalCosts return
    ''' 0 and gives GetLoadedAnnNetBenefit a multiplier of 0.
    ''' </summary>
    Public Property iFrequency As Decimal
    Public Property iIndexed As Integer
    Public Property iDefPeriod As Integer
    Public Property iRetirementAge As Integer
    ''' <summary>
    ''' Calculate changes this from Premium to MonthlyBenefit. A second call without resetting it
    ''' therefore reads dCalcBasedOn as a monthly benefit.
    ''' </summary>
    Public Property iQuotetype As Enumerators.QuoteType
    ''' <summary>
    ''' Meaning depends on iQuotetype: a premium per payment period, an annual benefit or a monthly
    ''' benefit.
    ''' </summary>
    Public Property dCalcBasedOn As Decimal
    Public Property ProductType As Enumerators.GF_Types
    Public Property iPolicyTerm As Integer
    Public Property PostClaimEscalation As Integer
    Public Property PreClaimIndexation As Integer
    Public Property IsLifeLongCoverSelected As Boolean
    Public Property DeferredPeriodCode As Integer
    Public Property LTCRiderLoaded As Boolean

    ''' <summary>
    ''' The three database settings are stored on the Rates instance created in New, not on this
    ''' class.
    ''' </summary>
    Public Property RatesDBName As String
        Get
            Return oRates.RatesDBName
        End Get
        Set(ByVal Value As String)
            oRates.RatesDBName = Value
        End Set
    End Property
    Public Property RatesDBPath As String
        Get
            Return oRates.RatesDBPath
        End Get
        Set(ByVal Value As String)
            oRates.RatesDBPath = Value
        End Set
    End Property

    Public WriteOnly Property RatesDBPassword As String
        Set(ByVal Value As String)
            oRates.RatesDBPassword = Value
        End Set
    End Property

    ''' <summary>
    ''' Percent inputs become fractions: a GFLoading of 10 gives 0.1, later applied as the factor
    ''' 1.1 on the base rate.
    ''' </summary>
    Public ReadOnly Property dGF_Loading() As Decimal
        Get
            Return Convert.ToDecimal(Me.Benefits.GFLoading / 100)
        End Get
    End Property
    Public ReadOnly Property dCILoading() As Decimal
        Get
            Return Convert.ToDecimal(Me.Benefits.CriticalIllness_PercentAdd / 100)
        End Get
    End Property
    Public ReadOnly Property dLTCLoading() As Decimal
        Get
            Return Convert.ToDecimal(Me.Benefits.LongTermCare_PercentAdd / 100)
        End Get
    End Property
    ''' <summary>
    ''' Outputs written by Calculate. When Calculate returns early on a zero rate, each keeps its
    ''' previous value.
    ''' </summary>
    Public Property dFreqPremium As Decimal
    Public Property dGrossFreqPremium As Decimal
    Public Property dLoadFreqPremium As Decimal
    Public Property dLoadMonthlyBenefit As Decimal
    Public Property dFreqPremiumLoad() As Decimal
    Public Property dFreqPremiumLoadAnn() As Decimal

    'GFV and GFP monthly sum assured
    Public Property dMonthlyBenefit As Decimal

    ''' <summary>
    ''' Premium times payments per year times years to retirement times a commission percentage.
    ''' Example: monthly 54, ages 40 to 65, Client option: 54 × 12 × 25 × 0.0775 = 1255.5, or 283.5
    ''' at 0.0175.
    ''' </summary>
    Default Public ReadOnly Property InitialCosts(ByVal dPremium As Decimal) As Decimal
        Get
            ' Any commission option other than these two matches no case and returns Decimal's
            ' default of 0.
            Select Case PartSurrs
                Case CommissionOptions.Client
                    Return Convert.ToDecimal(dPremium * (12 / iFrequency) * (iRetirementAge - iAgeLast) * 0.0775)
                Case CommissionOptions.Leipzig
                    Return Convert.ToDecimal(dPremium * (12 / iFrequency) * (iRetirementAge - iAgeLast) * 0.0175)
            End Select
        End Get
    End Property
    Public Property dAnnFreqPremium As Decimal

    'Added for annualised premium calculation
    Public Property dAnnLoadFreqPremium As Decimal

    Public ReadOnly Property MonthlyAdminFee() As Decimal
        Get
            Return MONTHLY_POLICY_FEE
        End Get
    End Property


    'GFV only - annual policy fee
    Public ReadOnly Property AdminFee() As Decimal
        Get
            Return ANNUAL_POLICY_FEE
        End Get
    End Property


    ''' <summary>
    ''' Reads and writes go straight to the Benefits object, so assigning a new Benefits changes
    ''' what these report.
    ''' </summary>
    Public Property HasCIBenefit() As Boolean
        Get
            Return Me.Benefits.HasCriticalIllnessBenefit
        End Get
        Set(ByVal value As Boolean)
            Me.Benefits.HasCriticalIllnessBenefit = value
        End Set
    End Property
    Public Property HasLTCBenefit() As Boolean
        Get
            Return Me.Benefits.HasLongTermCare
        End Get
        Set(ByVal value As Boolean)
            Me.Benefits.HasLongTermCare = value
        End Set
    End Property
    Public Property dAnnualBenefit As Decimal
    Public Property dLoadGrossFreqPremium As Decimal
    Public Property dLoadAnnualBenefit As Decimal
    Public Property dLTCbenefit As Decimal
    Public Property dCIbenefit As Decimal

    ''' <summary>
    ''' Same fee per payment period as GetPolicyFee: 4, 12, 24 or 48, and 0 for any other frequency.
    ''' </summary>
    Public ReadOnly Property RenewalCosts As Decimal
        Get
            Select Case iFrequency
                Case FREQ_MONTHLY
                    Return POLICY_FEE_MONTHLY
                Case FREQ_QUARTERLY
                    Return POLICY_FEE_QUARTERLY
                Case FREQ_HALFYEARLY
                    Return POLICY_FEE_HALFYEARLY
                Case FREQ_YEARLY
                    Return POLICY_FEE_YEARLY
            End Select
        End Get
    End Property

    Public ReadOnly Property RiskChargeAnnual As Decimal
        Get
            ' Net annual premium over the years to retirement, less InitialCosts of the period
            ' premium, less RenewalCosts times iFrequency per year. Example: 648 × 25 = 16200,
            ' minus 1255.5, minus 4 × 1 × 25 = 100, gives 14844.5.
            Return (((Me.GetNetAnnualPremium * (iRetirementAge - iAgeLast))) - (Me.InitialCosts(dFreqPremium))) - (RenewalCosts * iFrequency * (iRetirementAge - iAgeLast))
        End Get
    End Property

    'Added for commission option
    Public Property PartSurrs() As CommissionOptions

    ''' <summary>
    ''' One shared logger named after this type, used by every instance.
    ''' </summary>
    Protected Shared log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Twelve monthly fees (12 × 4 = 48). GetNetAnnualPremium adds this fee to benefit-based annual
    ''' premiums, and GetAnnualBenefit subtracts it again.
    ''' </summary>
    Private Const ANNUAL_POLICY_FEE As Decimal = 48D
    Private Const MONTHLY_POLICY_FEE As Decimal = 4D
    Public Const POLICY_FEE_YEARLY As Decimal = 48D
    Public Const POLICY_FEE_HALFYEARLY As Decimal = 24D
    Public Const POLICY_FEE_QUARTERLY As Decimal = 12D
    Public Const POLICY_FEE_MONTHLY As Decimal = 4D
    ''' <summary>
    ''' Equals 1 / 0.7 to fourteen decimals, so grossing up by this factor matches the division by
    ''' 0.7 in GetLoadedFreqGrossPremium and EuroNetToGrossConv, apart from rounding.
    ''' </summary>
    Public Const GROSS_NET_FACTOR As Decimal = 1.42857142857143D
    ''' <summary>
    ''' Created in New and reused by every Calculate call on this instance.
    ''' </summary>
    Private oRates As Rates
    ''' <summary>
    ''' Set by Calculate and read by the helpers. rate is the base rate per unit of annual benefit
    ''' per month: benefit × rate × 12 is the annual net premium before the fee.
    ''' </summary>
    Private Property rate As Decimal
    Private Property CIrate As Decimal
    Private Property LTCrate As Decimal

#Region "Methods"
    ''' <summary>
    ''' Must run before any output property is read. Each step reads fields the previous step wrote,
    ''' so reordering the steps changes the results.
    ''' </summary>
    Public Sub Calculate()
        log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())
        ' The Finally block stops the timer and logs both on normal exit and on early return or
        ' exception.
        Dim timer As Diagnostics.Stopwatch = Stopwatch.StartNew

        Try
            'Read In Norm Rate
            oRates.ReadInRates(ProductType)

            'Read in KL_RAW_Rate for Sum Assured
            rate = oRates.GetGFVCalcRate(Me.iRetirementAge, Me.ProductType, Me.bSmoke, Me.iOccupationalGroup, Me.iAgeLast, Me.PartSurrs, Me.IsLifeLongCoverSelected, Me.PostClaimEscalation, Me.DeferredPeriodCode)

            'If the rate is 0 then exit
            If rate = 0 Then
                ' Skips every output assignment. This also guarantees a nonzero base rate for the
                ' divisions in GetAnnualBenefit and GetLoadedMonthlyBenefit.
                Return
            End If

            'Read in CI, LTC rates
            If Me.ProductType = Enumerators.GF_Types.GFP Then

                ' A rider that is not chosen gets rate 0, so its terms drop out of every premium
                ' sum that follows. For GFV neither rider rate is read, and the GFV branches of
                ' the helpers ignore them.
                If Me.Benefits.HasCriticalIllnessBenefit = True Then
                    CIrate = oRates.GetCICalcRate(iRetirementAge, iAgeLast, PartSurrs, bSmoke)
                Else
                    CIrate = 0
                End If

                If Me.Benefits.HasLongTermCare = True Then
                    LTCrate = oRates.GetLTCCalcRate(Me.iRetirementAge, bSmoke, iAgeLast, PartSurrs, Me.Benefits, Me.IsLifeLongCoverSelected, Me.PostClaimEscalation, Me.DeferredPeriodCode)
                Else
                    LTCrate = 0
                End If
            End If

            'Get the annual benefit
            Me.dAnnualBenefit = GetAnnualBenefit()

            ' Rider benefits equal the full annual benefit and are set only for GFP with that
            ' rider chosen. Otherwise they keep earlier values, which the zero rider rate cancels
            ' in the premium sums.
            If (Me.ProductType = Enumerators.GF_Types.GFP) Then
                If Me.Benefits.HasCriticalIllnessBenefit Then
                    Me.dCIbenefit = Me.dAnnualBenefit
                End If

                If Me.Benefits.HasLongTermCare Then
                    Me.dLTCbenefit = Me.dAnnualBenefit
                End If
            End If

            'Get the Freq Prem
            Me.dFreqPremium = Math.Round(Me.GetFrequencyPremium, 2, MidpointRounding.AwayFromZero)
            ' For a Premium quote this is annual benefit / 12 to cents: 10000 / 12 = 833.33.
            Me.dMonthlyBenefit = Math.Round(GetMonthlyBenefit(), 2, MidpointRounding.AwayFromZero)

            'If the quoteType is Premium then reset quoteType to MonthlyBenefit and calculate again to
            'agree with diamond
            If iQuotetype = Enumerators.QuoteType.Premium Then

                ' Example: 833.33 becomes 833 and the annual benefit becomes 9996. With rate 0.005
                ' and monthly payment, the premium is recomputed as 9996 × 0.005 + 4 = 53.98
                ' rather than the entered 54.
                iQuotetype = Enumerators.QuoteType.MonthlyBenefit
                ' Math.Round with no mode rounds halves to even, unlike the AwayFromZero rounding
                ' used elsewhere: 832.50 becomes 832.
                Me.dMonthlyBenefit = Math.Round(Me.dMonthlyBenefit, 0)
                Me.dAnnualBenefit = Me.dMonthlyBenefit * 12
                If Me.Benefits.HasCriticalIllnessBenefit Then
                    Me.dCIbenefit = Me.dAnnualBenefit
                End If
                If Me.Benefits.HasLongTermCare Then
                    Me.dLTCbenefit = Me.dAnnualBenefit
                End If

                Me.dFreqPremium = Math.Round(GetFrequencyPremium(), 2, MidpointRounding.AwayFromZero)

            End If

            'Calculate Total Gross Freq Prem
            Me.dGrossFreqPremium = GetGrossFreqPremium()

            ' Calculate net premium based on loaded benefit values and rate
            dLoadFreqPremium = GetLoadedFreqNetPremium()

            ' Calculate the gross of policy fee
            dLoadGrossFreqPremium = GetLoadedFreqGrossPremium()

            'Calculate the loaded monthly benefit and the loaded net premium values
            dLoadMonthlyBenefit = Math.Round(GetLoadedMonthlyBenefit(), 0)

            ' Needs the final dLoadFreqPremium and dFreqPremium, since it multiplies their
            ' difference.
            dLoadAnnualBenefit = GetLoadedAnnNetBenefit()
            ' From here dAnnualBenefit is the loaded figure. The next GetLoadedFreqNetPremium call
            ' prices this benefit, so dFreqPremiumLoad can differ from dLoadFreqPremium above.
            Me.dAnnualBenefit = dLoadMonthlyBenefit * 12

            Me.dFreqPremiumLoad = Math.Round(GetLoadedFreqNetPremium(), 2, MidpointRounding.AwayFromZero)
            ' Annualised by payments per year: a quarterly 192.00 becomes 192 × 4 = 768.
            Me.dFreqPremiumLoadAnn = Math.Round(dFreqPremiumLoad, 2, MidpointRounding.AwayFromZero) * (12 / iFrequency)

            Me.dAnnualBenefit = Math.Round(dAnnualBenefit, 2, MidpointRounding.AwayFromZero)
            Me.dAnnFreqPremium = Math.Round(dFreqPremium, 2, MidpointRounding.AwayFromZero) * (12 / iFrequency)
            Me.dAnnLoadFreqPremium = Math.Round(dLoadFreqPremium, 2, MidpointRounding.AwayFromZero) * (12 / iFrequency)

        Finally
            timer.Stop()
            log.Info(String.Format("Perfstats : TOTAL_CALC_TIME, GFV/GFP, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod().ToString, timer.ElapsedMilliseconds))
            log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Only the part above the policy fee is grossed up. Example monthly: (54 − 4) ×
    ''' 1.42857142857143 + 4 = 75.428..., returned as 75.43.
    ''' </summary>
    Public Function GetGrossFreqPremium() As Decimal
        Dim dRet As Decimal
        Dim dPolFee As Decimal
        dPolFee = Me.GetPolicyFee

        dRet = ((System.Math.Round(Me.dFreqPremium, 2) - dPolFee) * GROSS_NET_FACTOR) + dPolFee

        Return Math.Round(dRet, 2, MidpointRounding.AwayFromZero)
    End Function

    ''' <summary>
    ''' Reads dLoadFreqPremium, so it is meaningful only after Calculate has set it. Example
    ''' monthly: (70 − 4) / 0.7 + 4 = 98.2857, returned as 98.29.
    ''' </summary>
    Public Function GetLoadedFreqGrossPremium() As Decimal
        Dim dRet As Decimal
        Dim dPolFee As Decimal
        dPolFee = Me.GetPolicyFee

        dRet = ((dLoadFreqPremium - dPolFee) / 0.7) + dPolFee

        Return Math.Round(dRet, 2, MidpointRounding.AwayFromZero)
    End Function

    ''' <summary>
    ''' Extra premium from loading per year. Example monthly: loaded 70 and unloaded 64 give (70 −
    ''' 64) × 12 = 72.
    ''' </summary>
    Public Function GetLoadedAnnNetBenefit() As Decimal
        Dim iFreq As Integer
        Dim dRet As Decimal


        Select Case iFrequency
            Case FREQ_MONTHLY
                iFreq = LOADED_FREQ_MONTHLY
            Case FREQ_QUARTERLY
                iFreq = LOADED_FREQ_QUARTERLY
            Case FREQ_HALFYEARLY
                iFreq = LOADED_FREQ_HALFYEARLY
            Case FREQ_YEARLY
                iFreq = LOADED_FREQ_YEARLY
        End Select
        dRet = (dLoadFreqPremium - dFreqPremium) * iFreq

        Return Math.Round(dRet, 2, MidpointRounding.AwayFromZero)
    End Function


    Public Function GetLoadedMonthlyBenefit() As Decimal
        Dim dRet As Decimal

        ' GFV removes the loading from the monthly benefit: 1000 / 1.1 = 909.09.
        If Me.ProductType = Enumerators.GF_Types.GFV Then
            dRet = System.Math.Round((dMonthlyBenefit / (1 + dGF_Loading)), 2, MidpointRounding.AwayFromZero)
        Else
            ' The premium per period less the fee, divided by months per period, gives a monthly
            ' net premium. Dividing that by the loaded combined rate gives an annual benefit.
            ' Example quarterly: (192 − 12) / 3 = 60, and 60 / (0.005 × 1.1) = 10909.09.
            dRet = System.Math.Round((((Me.dFreqPremium - GetPolicyFee()) / iFrequency) / (rate * (1 + dGF_Loading) + CIrate * (1 + dCILoading) + LTCrate * (1 + dLTCLoading))), 2, MidpointRounding.AwayFromZero)
            ' The annual figure becomes a whole monthly amount: 10909.09 / 12 = 909.09, rounded to
            ' 909.
            dRet = System.Math.Round((dRet / 12), 0, MidpointRounding.AwayFromZero)
        End If

        Return dRet
    End Function

    ''' <summary>
    ''' The input is rounded to cents before grossing up, and unlike the other conversions the
    ''' result is not rounded. Example quarterly: (192 − 12) / 0.7 + 12 = 269.142857...
    ''' </summary>
    Public Function EuroNetToGrossConv(ByVal EuroNetPrem As Decimal) As Decimal
        Dim dRet As Decimal
        Dim dPolFee As Decimal

        EuroNetPrem = System.Math.Round(EuroNetPrem, 2)
        dPolFee = Me.GetPolicyFee

        dRet = ((EuroNetPrem - dPolFee) / 0.7) + dPolFee

        Return dRet
    End Function

    ''' <summary>
    ''' Joins slash-separated segments: coverage, base benefit, then a CI segment and an LTC segment
    ''' when those riders are present. The base segment always carries 'N' for both riders.
    ''' </summary>
    Public Function GetCOBE() As String
        Dim sCOBE As String = String.Empty

        Dim sCoverageCOBE As String
        Dim sBenefitCOBE As String

        Dim sOutputIndexation As String = String.Empty
        Dim sOutputEscalation As String = String.Empty
        Dim sOutputLifeLongCover As String = "N"
        Dim sOutputLongTermCare As String = "N"
        Dim sOutputCriticalIllness As String = "N"
        Dim sOutputOccupationalGroup As Enumerators.GFVOccupationalGroup

        sOutputOccupationalGroup = Me.iOccupationalGroup
        Dim CI_Cobe As String = String.Empty


        sCoverageCOBE = String.Empty
        sBenefitCOBE = String.Empty

        ' Pre-claim indexation 0 maps to 'L' and any other value to 'I'. The same letter is passed
        ' to every segment.
        If Me.PreClaimIndexation = 0 Then
            sOutputIndexation = "L"
        Else
            sOutputIndexation = "I"
        End If

        sCoverageCOBE = Me.GetCoverageCOBE(Me.PartSurrs, sOutputIndexation, Me.ProductType)

        If Me.IsLifeLongCoverSelected = True Then
            sOutputLifeLongCover = "Y"
        Else
            sOutputLifeLongCover = "N"
        End If

        If Me.PostClaimEscalation = 0 Then
            sOutputEscalation = "N"
        Else
            sOutputEscalation = "Y"
        End If

        ' Get the cobe without riders
        sBenefitCOBE = Me.GetBenefitCOBE(Me.PartSurrs,
                                         sOutputIndexation,
                                         Me.ProductType,
                                         sOutputEscalation,
                                         sOutputLifeLongCover,
                                         sOutputOccupationalGroup,
                                         sOutputLongTermCare,
                                         sOutputCriticalIllness)

        sCOBE = sCoverageCOBE & "/" & sBenefitCOBE

        ' Add CI RiderCobe
        If Me.Benefits.HasCriticalIllnessBenefit Then

            ' The CI segment carries only the CI flag. The other flags become '-' and the group
            ' becomes NA.
            sOutputCriticalIllness = "Y"
            sOutputLongTermCare = "-"
            sOutputLifeLongCover = "-"
            sOutputEscalation = "-"
            sOutputOccupationalGroup = Enumerators.GFVOccupationalGroup.NA
            CI_Cobe = Me.GetBenefitCOBE(Me.PartSurrs, sOutputIndexation, Me.ProductType, sOutputEscalation, sOutputLifeLongCover, sOutputOccupationalGroup, sOutputLongTermCare, sOutputCriticalIllness)
            sCOBE = sCOBE & "/" & CI_Cobe

        End If

        ' Add LTC Rider Cobe
        Dim LTC_Cobe As String = ""
        If Me.Benefits.HasLongTermCare Then

            ' The CI flag is reset to '-' because the block above may have set it to 'Y', so the
            ' LTC segment carries only the LTC flag.
            sOutputLongTermCare = "Y"
            sOutputCriticalIllness = "-"
            sOutputLifeLongCover = "-"
            sOutputEscalation = "-"
            sOutputOccupationalGroup = Enumerators.GFVOccupationalGroup.NA

            LTC_Cobe = Me.GetBenefitCOBE(Me.PartSurrs, sOutputIndexation, Me.ProductType, sOutputEscalation, sOutputLifeLongCover, sOutputOccupationalGroup, sOutputLongTermCare, sOutputCriticalIllness)
            sCOBE = sCOBE & "/" & LTC_Cobe

        End If


        Return sCOBE

    End Function


    ''' <summary>
    ''' Offers 0 and 1 tabulate the unloaded monthly benefit and 2 the loaded one. Any other offer
    ''' leaves the starting sum at 0.
    ''' </summary>
    Public Function GetSumAssuredTable(ByVal CalculationOffer As Integer) As ADODB.Recordset
        Dim dSumAss As Decimal
        Select Case CalculationOffer
            Case 0, 1
                dSumAss = dMonthlyBenefit
            Case 2
                dSumAss = dLoadMonthlyBenefit
        End Select
        Dim i As Integer
        Dim oRecSet As New ADODB.Recordset
        ' Fields are appended before Open, which gives an in-memory recordset with no data source
        ' behind it.
        oRecSet.CursorLocation = ADODB.CursorLocationEnum.adUseClient


        With oRecSet.Fields
            .Append("Year", ADODB.DataTypeEnum.adVarChar, 20)
            .Append("SumAssured", ADODB.DataTypeEnum.adDouble)
        End With
        oRecSet.Open()

        ' One row per policy year. A term of 0 or less returns an empty recordset.
        For i = 1 To iPolicyTerm
            oRecSet.AddNew()
            ' Each row uses the sum before this year's indexation, scaled by the GetRate
            ' percentage.
            oRecSet.Fields("SumAssured").Value() = dSumAss * (GetRate(i) / 100)

            If i = iPolicyTerm Then
                ' The last row is labelled "Ende" instead of its year number.
                oRecSet.Fields("Year").Value() = "Ende"
            Else
                oRecSet.Fields("Year").Value() = i
            End If

            oRecSet.Update()
            'indexation 3% 5 Jahre weniger Werte
            If PreClaimIndexation = 1 And i < iPolicyTerm - 5 Then
                ' Adds 3% of the annual amount as a whole monthly increase: 1000 grows by
                ' round(12000 × 0.03 / 12) = 30 to 1030. With a term of 20, only years 1 to 14 add
                ' growth.
                dSumAss = Math.Round((dSumAss * 12) * 0.03 / 12, 0, MidpointRounding.AwayFromZero) + dSumAss
            End If

        Next i
        Return oRecSet
    End Function

    ''' <summary>
    ''' Steps the percentage by five-year bands: years up to 5 give 0, 6–10 give 5, 11–15 give 10,
    ''' and 16 on give 15. Year 7 therefore shows 5% of the sum.
    ''' </summary>
    Private Function GetRate(ByVal year As Integer) As Integer
        Dim ranking As Integer = 0
        If year <= 5 Then
            ranking = 0
        ElseIf year >= 6 And year <= 10 Then
            ranking = 5
        ElseIf year >= 11 And year <= 15 Then
            ranking = 10
        ElseIf year >= 16 Then
            ranking = 15
        End If
        Return ranking
    End Function


    'The product has been changed, since rates have been updated from EP-ZB... to EY-ZK...
    Public Function GetCOBEold() As String
        ' Joins an indexation part and a second part picked by lifelong cover, post-claim
        ' escalation and occupational group. Lifelong cover with escalation, or a group other than
        ' A, B or Aplus, picks no second part, so the result ends in '/'.
        Dim sOutputAgeRange As String
        Dim sOutputIndexation As String
        Dim sCOBE As String = String.Empty

        sOutputAgeRange = String.Empty
        sOutputIndexation = String.Empty

        If PreClaimIndexation = 0 Then
            sOutputIndexation = "EZ1F"
        Else
            sOutputIndexation = "EZ2F"
        End If

        If PreClaimIndexation = 0 Then
            If IsLifeLongCoverSelected = False Then
                If PostClaimEscalation = 0 Then
                    Select Case iOccupationalGroup
                        Case Enumerators.GFVOccupationalGroup.A
                            sOutputAgeRange = "EYAP"
                        Case Enumerators.GFVOccupationalGroup.B
                            sOutputAgeRange = "EYBP"
                        Case Enumerators.GFVOccupationalGroup.Aplus
                            sOutputAgeRange = "EYCP"
                    End Select
                Else
                    Select Case iOccupationalGroup
                        Case Enumerators.GFVOccupationalGroup.A
                            sOutputAgeRange = "EYDP"
                        Case Enumerators.GFVOccupationalGroup.B
                            sOutputAgeRange = "EYEP"

                        Case Enumerators.GFVOccupationalGroup.Aplus
                            sOutputAgeRange = "EYFP"


                    End Select
                End If
            Else
                If PostClaimEscalation = 0 Then
                    Select Case iOccupationalGroup
                        Case Enumerators.GFVOccupationalGroup.A
                            sOutputAgeRange = "EZAP"
                        Case Enumerators.GFVOccupationalGroup.B
                            sOutputAgeRange = "EZBP"
                        Case Enumerators.GFVOccupationalGroup.Aplus
                            sOutputAgeRange = "EZCP"
                    End Select
                End If

            End If
        Else
            If IsLifeLongCoverSelected = False Then
                If PostClaimEscalation = 0 Then
                    Select Case iOccupationalGroup
                        Case Enumerators.GFVOccupationalGroup.A
                            sOutputAgeRange = "EYGP"
                        Case Enumerators.GFVOccupationalGroup.B
                            sOutputAgeRange = "EYHP"
                        Case Enumerators.GFVOccupationalGroup.Aplus
                            sOutputAgeRange = "EYIP"
                    End Select
                Else
                    Select Case iOccupationalGroup
                        Case Enumerators.GFVOccupationalGroup.A
                            sOutputAgeRange = "EYJP"
                        Case Enumerators.GFVOccupationalGroup.B
                            sOutputAgeRange = "EYKP"

                        Case Enumerators.GFVOccupationalGroup.Aplus
                            sOutputAgeRange = "EYLP"


                    End Select
                End If
            Else
                If PostClaimEscalation = 0 Then
                    Select Case iOccupationalGroup
                        Case Enumerators.GFVOccupationalGroup.A
                            sOutputAgeRange = "EZDP"
                        Case Enumerators.GFVOccupationalGroup.B
                            sOutputAgeRange = "EZEP"
                        Case Enumerators.GFVOccupationalGroup.Aplus
                            sOutputAgeRange = "EZFP"
                    End Select
                End If
            End If
        End If

        sCOBE = sOutputIndexation & "/" & sOutputAgeRange

        Return sCOBE

    End Function


    ''' <summary>
    ''' A Premium quote annualises the entered premium, fee included. Benefit quotes multiply
    ''' benefit by rate over 12 months and add the annual fee, and GFP adds the rider benefits at
    ''' their rates.
    ''' </summary>
    Private Function GetNetAnnualPremium() As Decimal
        Dim dRet As Decimal

        If Me.ProductType = Enumerators.GF_Types.GFV Then

            Select Case Me.iQuotetype
                Case Enumerators.QuoteType.Premium
                    ' Example: a quarterly premium 192 gives 192 × 12 / 3 = 768.
                    dRet = Me.dCalcBasedOn * 12 / iFrequency
                Case Enumerators.QuoteType.AnnunalBenefit
                    dRet = (Me.dCalcBasedOn * rate * 12) + ANNUAL_POLICY_FEE
                Case Enumerators.QuoteType.MonthlyBenefit
                    dRet = (Me.dAnnualBenefit * rate * 12) + ANNUAL_POLICY_FEE
            End Select

        Else
            Select Case iQuotetype
                Case Enumerators.QuoteType.Premium

                    dRet = Me.dCalcBasedOn * 12 / iFrequency

                Case Enumerators.QuoteType.AnnunalBenefit

                    dRet = ((Me.dCalcBasedOn * rate * 12) + (Me.dLTCbenefit * LTCrate * 12)) + (Me.dCIbenefit * CIrate * 12) + ANNUAL_POLICY_FEE

                Case Enumerators.QuoteType.MonthlyBenefit

                    dRet = ((Me.dAnnualBenefit * rate * 12) + (Me.dLTCbenefit * LTCrate * 12)) + (Me.dCIbenefit * CIrate * 12) + ANNUAL_POLICY_FEE

            End Select
        End If
        Return dRet

    End Function


    ''' <summary>
    ''' Both Premium and AnnunalBenefit quotes divide the annual benefit already set by
    ''' GetAnnualBenefit. Any other quote type returns 0.
    ''' </summary>
    Private Function GetMonthlyBenefit() As Decimal
        'this calculates the net monthly benefit
        Dim dRet As Decimal = 0

        Select Case iQuotetype
            Case Enumerators.QuoteType.Premium
                dRet = dAnnualBenefit / 12
            Case Enumerators.QuoteType.AnnunalBenefit
                dRet = dAnnualBenefit / 12
            Case Enumerators.QuoteType.MonthlyBenefit
                dRet = Me.dCalcBasedOn
        End Select

        Return dRet

    End Function


    ''' <summary>
    ''' A Premium quote returns the entered amount unchanged. Benefit quotes price dAnnualBenefit,
    ''' and any other type returns Decimal's default of 0.
    ''' </summary>
    Private Function GetFrequencyPremium() As Decimal

        Select Case iQuotetype
            Case Enumerators.QuoteType.Premium
                Return Me.dCalcBasedOn
            Case Enumerators.QuoteType.AnnunalBenefit
                Return GetFreqPremCalc()
            Case Enumerators.QuoteType.MonthlyBenefit
                Return GetFreqPremCalc()
        End Select

    End Function

    ''' <summary>
    ''' Each component is rounded to cents. Its loading is computed on that rounded value and
    ''' rounded again, then the period fee is added. Example GFV monthly: 12000 × 0.005 = 60.00,
    ''' loading 10% gives 6.00, plus 4 = 70.00.
    ''' </summary>
    Private Function GetLoadedFreqNetPremium() As Decimal
        Dim dPolFee As Decimal = GetPolicyFee()
        Dim dRet As Decimal

        If Me.ProductType = Enumerators.GF_Types.GFV Then

            dRet = System.Math.Round((dAnnualBenefit * rate * iFrequency), 2, MidpointRounding.AwayFromZero) +
                   System.Math.Round((System.Math.Round((dAnnualBenefit * rate * iFrequency), 2, MidpointRounding.AwayFromZero) * dGF_Loading), 2, MidpointRounding.AwayFromZero) +
                   dPolFee

        Else
            ' Rider terms here use dAnnualBenefit. A rider that is not chosen has rate 0, so both
            ' its terms add 0.
            dRet = System.Math.Round((dAnnualBenefit * rate * iFrequency), 2, MidpointRounding.AwayFromZero) +
                   System.Math.Round((System.Math.Round((dAnnualBenefit * rate * iFrequency), 2, MidpointRounding.AwayFromZero) * dGF_Loading), 2, MidpointRounding.AwayFromZero) +
                   System.Math.Round((dAnnualBenefit * LTCrate * iFrequency), 2, MidpointRounding.AwayFromZero) +
                   System.Math.Round((System.Math.Round((dAnnualBenefit * LTCrate * iFrequency), 2, MidpointRounding.AwayFromZero) * dLTCLoading), 2, MidpointRounding.AwayFromZero) +
                   System.Math.Round((dAnnualBenefit * CIrate * iFrequency), 2, MidpointRounding.AwayFromZero) +
                   System.Math.Round((System.Math.Round((dAnnualBenefit * CIrate * iFrequency), 2, MidpointRounding.AwayFromZero) * dCILoading), 2, MidpointRounding.AwayFromZero) +
                   dPolFee
        End If

        Return Math.Round(dRet, 2, MidpointRounding.AwayFromZero)
    End Function

    ''' <summary>
    ''' Turns the quoted amount into an annual benefit. Premium quotes divide the annual premium,
    ''' less the fee, by the yearly rate. Benefit quotes take the amount directly.
    ''' </summary>
    Private Function GetAnnualBenefit() As Decimal
        Dim dRet As Decimal
        Dim dAnnnetpremium As Decimal
        Select Case iQuotetype

            Case Enumerators.QuoteType.Premium
                If Me.ProductType = Enumerators.GF_Types.GFV Then

                    dAnnnetpremium = GetNetAnnualPremium()

                    ' The annual policy fee that GetNetAnnualPremium added is taken off again.
                    ' Example: monthly premium 54 gives 648 per year; 648 - 48 = 600, and 600
                    ' / (0.005 * 12) = 10000.
                    dRet = (dAnnnetpremium - ANNUAL_POLICY_FEE) / (rate * 12)

                Else
                    dAnnnetpremium = GetNetAnnualPremium()

                    ' GFP divides by the unloaded sum of all three rates. Example: (648 − 48) /
                    ' ((0.005 + 0.001) × 12) = 8333.33.
                    dRet = (dAnnnetpremium - ANNUAL_POLICY_FEE) / ((rate + CIrate + LTCrate) * 12)
                End If
            Case Enumerators.QuoteType.MonthlyBenefit
                dRet = Me.dCalcBasedOn * 12

            Case Enumerators.QuoteType.AnnunalBenefit
                ' Snaps the benefit to twelve whole monthly amounts when it does not already
                ' match. 10000 gives 833.33 × 12 = 9999.96 ≠ 10000, so the result is 833 × 12 =
                ' 9996. 12000 matches and is kept.
                If Math.Round(dCalcBasedOn / 12, 2, MidpointRounding.AwayFromZero) * 12 <> Microsoft.VisualBasic.Int(dCalcBasedOn) Then
                    dRet = Math.Round(dCalcBasedOn / 12, 0, MidpointRounding.AwayFromZero) * 12
                Else

                    dRet = Me.dCalcBasedOn
                End If
        End Select

        Return dRet

    End Function


    ''' <summary>
    ''' Annual benefit × rate × months per period gives the net premium for one period, and the
    ''' period fee is added. Example quarterly: 12000 × 0.005 × 3 + 12 = 192.
    ''' </summary>
    Private Function GetFreqPremCalc() As Decimal
        Dim dRet As Decimal
        Dim dPolFee As Decimal

        dPolFee = GetPolicyFee()

        dRet = (dAnnualBenefit * rate * iFrequency) + dPolFee

        If Me.ProductType = Enumerators.GF_Types.GFV Then
            dRet = (dAnnualBenefit * rate * iFrequency) + dPolFee
        Else

            ' GFP rounds each component to cents before summing. Rider terms use the rider
            ' benefits and cancel when their rate is 0.
            dRet = (System.Math.Round(dAnnualBenefit * rate * iFrequency, 2, MidpointRounding.AwayFromZero)) +
                   (System.Math.Round(dLTCbenefit * LTCrate * iFrequency, 2, MidpointRounding.AwayFromZero)) +
                   (System.Math.Round(dCIbenefit * CIrate * iFrequency, 2, MidpointRounding.AwayFromZero)) +
                   dPolFee

        End If

        Return dRet

    End Function


    ''' <summary>
    ''' Policy fee per payment period, tied to iFrequency. A value outside the four FREQ constants
    ''' gives 0.
    ''' </summary>
    Private Function GetPolicyFee() As Decimal
        Dim dRet As Decimal

        Select Case iFrequency
            Case FREQ_MONTHLY
                dRet = POLICY_FEE_MONTHLY
            Case FREQ_QUARTERLY
                dRet = POLICY_FEE_QUARTERLY
            Case FREQ_HALFYEARLY
                dRet = POLICY_FEE_HALFYEARLY
            Case FREQ_YEARLY
                dRet = POLICY_FEE_YEARLY
        End Select

        Return dRet

    End Function

#End Region


    ''' <summary>
    ''' Generate the cover part of cobe code used by GFV and GFP
    ''' </summary>
    ''' <param name="CommissionOption">Preferred remuneration model, can only be Leipzig or Client</param>
    ''' <param name="Indexation">Pre-claim indexation, can only be 'L'or 'I'</param>
    ''' <param name="Product">Product, can only be 'GFV' or 'GFP'</param>
    ''' <returns>Cobe string</returns>
    Friend Shared Function GetCoverageCobe(ByVal CommissionOption As CommissionOptions, ByVal Indexation As String, ByVal Product As Enumerators.GF_Types) As String
        ' Shared and instance-free. GetCOBE reaches it through Me because Visual Basic names
        ' ignore case.
        Return Rates.GetCoverageCobe(CommissionOption, Indexation, Product)
    End Function


    ''' <summary>
    ''' Generate the benefit part of cobe code used by GFV and GFP.
    ''' </summary>
    ''' <param name="CommissionOption">Preferred remuneration model, can only be Leipzig or Client</param>
    ''' <param name="Indexation">Pre-claim indexation, can only be 'L'or 'I'</param>
    ''' <param name="Product">Product, can only be 'GFV' or 'GFP'</param>
    ''' <param name="Escalation">Post-claim Escalation, can only be 'N' or 'Y'</param>
    ''' <param name="LifeLongCover">Quarantee to age 90, can only be 'N' or 'Y'</param>
    ''' <param name="OccGroup">Occupation Group</param>
    ''' <param name="LTC">Long Term Care Rider, can only be 'N' or 'Y'</param>
    ''' <param name="CI">Critical Illness Rider, can only be 'N' or 'Y'</param>
    ''' <returns>Cobe string</returns>
    Friend Shared Function GetBenefitCobe(ByVal CommissionOption As CommissionOptions, ByVal Indexation As String, ByVal Product As Enumerators.GF_Types, ByVal Escalation As String, ByVal LifeLongCover As String, ByVal OccGroup As Enumerators.GFVOccupationalGroup, ByVal LTC As String, ByVal CI As String) As String
        Return Rates.GetBenefitCobe(CommissionOption, Indexation, Product, Escalation, LifeLongCover, OccGroup, LTC, CI)
    End Function

    ''' <summary>
    ''' Check whether a cobe is valid and exist in 'cobe_master' table of GroupFamilyQuote DB
    ''' </summary>
    ''' <param name="Cobe">The cobe to be checked</param>
    ''' <returns>True if the cobe is valid and exist in DB, False otherwise.</returns>
    Friend Shared Function IsCobe(ByVal Cobe As String) As Boolean
        Return Rates.IsCobe(Cobe)
    End Function

    ''' <summary>
    ''' Benefits and Rates are created first because the loading, rider and database properties
    ''' dereference them on first use.
    ''' </summary>
    Public Sub New()
        Me.Benefits = New Benefits
        oRates = New Rates
    End Sub

End Class
