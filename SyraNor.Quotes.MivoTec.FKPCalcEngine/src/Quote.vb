Imports System.Collections.Generic

''' <summary>
''' Input for one quote. Most values arrive as strings and are converted by the properties below.
''' PrepareQuoteForCalculation must run before Rates.ReadInRates, because the annuity rate bands
''' read PolicyTermInMonths.
''' </summary>
Friend Class Quote
    Friend mvarSPremTopUp2Mth As String
    Friend mvarSPremParSurr1 As String
    Friend mvarSPremParSurr2 As String
    Friend mvarSPremParSurr1Mth As String
    Friend mvarSPremParSurr2Mth As String
    Friend mvarSPremTopUp1 As String
    Friend mvarSPremTopUp2 As String
    Friend mvarSPremTopUp1Mth As String
    Friend sPlanStartDate As Date
    Friend lGuaranteedPeriod As Integer
    Friend iRetireAge As Integer
    Friend iRetireYear As Integer
    Friend iSinglePrem_TopUp1_Year As Integer
    Friend iSinglePrem_TopUp2_Year As Integer
    Friend iSinglePrem_TopUp3_Year As Integer
    Friend iSinglePrem_TopUp4_Year As Integer
    Friend PolicyTerm As Integer
    Friend PolicyTermInMonths As Integer
    Friend iNumberAge As String
    Friend lGrowthSelection As Integer
    Friend glblTargetWhat As Short
    Public Property GrossGrowthRate As Double
    Public Property NetGrowthRate As Double
    Public Property GrowthRateIndex As Integer
    Friend mvarOverwrite_CI As Short
    Friend mvarOverwrite_CI_Amount As Double
    Friend mvarTermForTerm As Integer
    Friend mvarFENTATIA_Percentage As Double
    Friend m_byGuaranteedFunds As Byte
    Friend mvarDepotRate As String
    Friend mvarPDOAmnt As String
    Friend Client As New Client
    Friend mvarProduct As Integer
    Friend mvarDateStart As String
    Friend mvarPKnown As Integer
    Friend mvarRetAge As String
    Friend mvarFreq As Integer
    Friend mvarGrowthSelection As Integer
    Friend mvarfundgrowth As Double
    Friend mvarSP_No_PolFee As Short
    Friend mvarAgeOrTerm As Integer
    Friend mvarPaymentTerm As String
    Friend PartSurrs As Quotes.DataAccess.Enumerators.CommissionOptions
    Friend mvarRateind As Integer
    Friend mvarSPrem As String
    Friend mvarSPremRegInc As String
    Friend mvarSPremRegIncStartMth As String
    Friend mvarSPremRegIncEndMth As String
    Friend mvarSPremRegInc_Freq As Short
    Friend mvarFundMgmtFeePercent As Double
    Friend mvarInitialCommissionPercentage As Double
    Friend mvarRenewalCommissionPercentage As Double
    Friend mvarTargetWhat As Integer
    Friend mvarTargetAmount As String
    Public Funds As New List(Of Fund)
    Public APMPercentage As Double

    Friend ReadOnly Property iSinglePrem_RegInc() As Double
        Get
            iSinglePrem_RegInc = CDbl(mvarSPremRegInc)
        End Get
    End Property

    Friend ReadOnly Property iSinglePrem_RegIncStartMth() As Integer
        Get
            ' Going through CDbl lets text like "6.0" convert. CInt then rounds half to even, so
            ' 2.5 becomes 2.
            iSinglePrem_RegIncStartMth = CInt(CDbl(mvarSPremRegIncStartMth))
        End Get
    End Property

    Friend ReadOnly Property iSinglePrem_RegIncEndMth() As Integer
        Get
            iSinglePrem_RegIncEndMth = CInt(CDbl(mvarSPremRegIncEndMth))
        End Get
    End Property

    Friend ReadOnly Property iSinglePrem_RegInc_Freq() As Double
        Get
            iSinglePrem_RegInc_Freq = mvarSPremRegInc_Freq
        End Get
    End Property

    Friend ReadOnly Property iSinglePrem_TopUp1Mth() As Integer
        Get
            ' Blank or non-numeric text has Val 0, so it returns 0 instead of reaching CInt. The
            ' same pattern repeats in the properties below.
            If (Val(mvarSPremTopUp1Mth) = 0) Then
                iSinglePrem_TopUp1Mth = 0
            Else
                iSinglePrem_TopUp1Mth = CInt(mvarSPremTopUp1Mth)
            End If
        End Get
    End Property

    Friend ReadOnly Property iSinglePrem_TopUp2Mth() As Integer
        Get
            If (Val(mvarSPremTopUp2Mth) = 0) Then
                iSinglePrem_TopUp2Mth = 0
            Else
                iSinglePrem_TopUp2Mth = CInt(mvarSPremTopUp2Mth)
            End If
        End Get
    End Property

    Friend ReadOnly Property iSinglePrem_ParSurr1() As Integer
        Get
            If (Val(mvarSPremParSurr1) = 0) Then
                iSinglePrem_ParSurr1 = 0
            Else
                iSinglePrem_ParSurr1 = CInt(mvarSPremParSurr1)
            End If
        End Get
    End Property

    Friend ReadOnly Property iSinglePrem_ParSurr2() As Integer
        Get
            If (Val(mvarSPremParSurr2) = 0) Then
                iSinglePrem_ParSurr2 = 0
            Else
                iSinglePrem_ParSurr2 = CInt(mvarSPremParSurr2)
            End If
        End Get
    End Property

    Friend ReadOnly Property iSinglePrem_ParSurr1Mth() As Integer
        Get
            If (Val(mvarSPremParSurr1Mth) = 0) Then
                iSinglePrem_ParSurr1Mth = 0
            Else
                iSinglePrem_ParSurr1Mth = CInt(mvarSPremParSurr1Mth)
            End If
        End Get
    End Property

    Friend ReadOnly Property iSinglePrem_ParSurr2Mth() As Integer
        Get
            If (Val(mvarSPremParSurr2Mth) = 0) Then
                iSinglePrem_ParSurr2Mth = 0
            Else
                iSinglePrem_ParSurr2Mth = CInt(mvarSPremParSurr2Mth)
            End If
        End Get
    End Property


    Friend ReadOnly Property iSinglePrem_TopUp1() As Integer
        Get
            If (Val(mvarSPremTopUp1) = 0) Then
                iSinglePrem_TopUp1 = 0
            Else
                iSinglePrem_TopUp1 = CInt(mvarSPremTopUp1)
            End If
        End Get
    End Property

    Friend ReadOnly Property iSinglePrem_TopUp2() As Integer
        Get
            If (Val(mvarSPremTopUp2) = 0) Then
                iSinglePrem_TopUp2 = 0
            Else
                iSinglePrem_TopUp2 = CInt(mvarSPremTopUp2)
            End If
        End Get
    End Property

    Friend ReadOnly Property dSinglePrem() As Double
        Get
            ' A blank premium reads as 0 rather than failing in CDbl.
            If (Val(mvarSPrem) = 0) Then
                dSinglePrem = 0
            Else
                dSinglePrem = CDbl(mvarSPrem)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Every year has 12 months except the final policy year, which gets the leftover months. For
    ''' example, with PolicyTerm 6 and PolicyTermInMonths 62, year 6 gives 2. A whole number of
    ''' years gives 12 for every year.
    ''' </summary>
    Default Friend ReadOnly Property NoOfMonthInYear(ByVal year As Integer) As Integer
        Get
            NoOfMonthInYear = 12
            If (year = PolicyTerm) AndAlso (PolicyTermInMonths Mod 12 > 0) Then
                NoOfMonthInYear = PolicyTermInMonths Mod 12
            End If
        End Get
    End Property

    'Expresses the FENTATIA percentage as a decimal
    'e.g. if the percentage is 5 then return 0.05
    Friend ReadOnly Property FENTATIA_PercentageDecimal() As Double
        Get
            FENTATIA_PercentageDecimal = mvarFENTATIA_Percentage / 100
        End Get
    End Property

    ''' <summary>
    ''' Sum of each fund's charge weighted by its share. With no funds it is 0.
    ''' </summary>
    Public Function SingleFundFMC() As Double
        Dim fmc As Double = 0

        If Funds.Count > 0 Then

            For Each f As Fund In Funds
                fmc += f.PolicyFundCharge
            Next

        End If

        Return fmc

    End Function

    ''' <summary>
    ''' For example, APMPercentage 50 gives 0.5 * 0.0155 = 0.00775.
    ''' </summary>
    Public Function AMP_FMC() As Double
        Return APMPercentage / 100 * Rates.APM_FundManagementCharge
    End Function

    ''' <summary>
    ''' The total charge is the weighted fund charges plus the APM charge.
    ''' </summary>
    Public Function FundManagementCharge() As Double
        Return CDbl(SingleFundFMC() + AMP_FMC())
    End Function

    ''' <summary>
    ''' Derives start date, age, term and retirement age. With AgeOrTerm 1, mvarRetAge is the term:
    ''' AgeNext 40 and term 10 give retirement age 49. With 0 it is the retirement age: 65 with
    ''' AgeNext 40 gives a term of 26. Any other value leaves both unchanged.
    ''' </summary>
    Public Sub PrepareQuoteForCalculation()

        With Me
            'Load the "date" from our arguments, this is the quote's start date
            Dim sTmpStartDate As String = .mvarDateStart

            'reformat the start date
            'NOTE: we HAVE to assign the "reformatted date" to a string var first, because SharedFunctionality.ReformatDOB()
            '      In-Place sets the var to the converted value
            .sPlanStartDate = CDate(SharedFunctionality.ReformatDOB(sTmpStartDate))

            'Calculate the age of the client at the "start date" (ideally this should be the date of birth, but its not that important)
            .Client.AgeNext = SharedFunctionality.GetAgeNextBirthday(CDate(.iNumberAge), .sPlanStartDate)

            ' The start date is overwritten with the trimmed raw text after the age is worked out.
            ' AgeNext uses the reformatted date, while the term, final year and months below use
            ' this one.
            .sPlanStartDate = CDate(Trim(sTmpStartDate))
            'Depending on the setting "ageorterm": (This is OK because ageorterm can only be 0 or 1)
            '// (0=retirement age)
            '// (1=policy term)

            'Settings AgeOrTerm to "1" makes this variable the policy term (in "that unit of time" yrs/mths)
            If (.mvarAgeOrTerm = 1) Then

                'So in this case the retire age variable holds the policy term in years

                .PolicyTerm = CInt(Val(.mvarRetAge))

                'De-duce the retirement age from the "age next" and the policy term.
                .iRetireAge = .Client.AgeNext + .PolicyTerm - 1

            ElseIf (.mvarAgeOrTerm = 0) Then

                'Alternatively (i.e. when ageorterm = 0)
                'The retire age variable holds the retirement age of the client

                .iRetireAge = CInt(Val(.mvarRetAge))

                'De-duce the policy term from the "age next" and retire age
                .PolicyTerm = (.iRetireAge - .Client.AgeNext) + 1

            End If

            'Calculate the 'to year' (i.e. the year at which the 'policy term ends')
            .iRetireYear = SharedFunctionality.GetFinalYear(CDate(.iNumberAge), .sPlanStartDate, CInt(Val(.mvarRetAge)), .mvarAgeOrTerm)

            ' The month count drives the annuity rate bands and the length of the final year in
            ' NoOfMonthInYear.
            .PolicyTermInMonths = SharedFunctionality.GetNumMonths(CDate(.iNumberAge), .sPlanStartDate, CInt(Val(.mvarRetAge)), .mvarAgeOrTerm)

        End With

    End Sub


    ''' <summary>
    ''' Fields keep their defaults. Client and Funds are created empty by their declarations.
    ''' </summary>
    Public Sub New()

    End Sub

End Class
