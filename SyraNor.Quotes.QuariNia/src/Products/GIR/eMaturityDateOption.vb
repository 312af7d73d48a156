' Maturity date options: three core values at 0 to 2, further options fixed at 3, 4, 6, 8 and 10
' to 12, and aliases that resolve to the core three.
Namespace Products.GIR


    Public Enum eMaturityDateOption
        eBirthday
        eAnyDate
        eImmediateDate
        ' Further values the callers use.
        EndMaturityDateAfterDurationInYears = 3
        FiveYearGIS = 4
        Log_in_later = 6
        SixPointFourByteDate = 8
        TwoYearGIS = 10
        Yes_May_15 = 11
        Yes_May_31 = 12
        ' Other names the callers use for the values above.
        AgeAtCommencement = eBirthday
        DateOfCommencement = eAnyDate
        SpecifyTheDateOfMaturity = eAnyDate
        Custom = eAnyDate
        ''' <summary>
        ''' None aliases eAnyDate (1), not 0, since 0 is eBirthday.
        ''' </summary>
        None = eAnyDate
        FixierterTerminSpaeterAls4Tage = eAnyDate
        Immediate = eImmediateDate
        SofortYear = eImmediateDate
        Sofort = eImmediateDate
        StartMaturityDateAfterPolicyIssueDate = eImmediateDate
    End Enum
End Namespace
