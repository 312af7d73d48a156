''' <summary>
''' Codes for a quote that the quote system sets up itself rather than from the user's input: a
''' single premium (known premium, GIR basis 0) into the standard fund of the default growth group,
''' with no commission.
''' </summary>
Public NotInheritable Class VALBEREL_RATES

    Private Sub New()
    End Sub

    Public Enum KNOWN_BASIS
        KB_SINGLE_PREMIUM = 0
    End Enum

    Public Enum GROWTH_GROUP
        GG_CONVENTIONAL_FIXED_IMMEDIATE = 0
    End Enum

    Public Enum FUND_ID
        FI_STANDARD = 0
    End Enum

    Public Enum COMMISSION_CODE
        CC_No_Comm = SyraNor.Quotes.DataAccess.Enumerators.CommissionOptions.KP
    End Enum

End Class
