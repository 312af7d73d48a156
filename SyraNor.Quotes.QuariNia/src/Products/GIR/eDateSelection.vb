' Three date selection modes, 0 to 2. Sofort and immediate aliases equal eImmediateDateOnly (2),
' while names such as Both and MinToMax equal eDefferedOnly (0).
Namespace Products.GIR

    Public Enum eDateSelection
        eDefferedOnly
        eAllDates
        eImmediateDateOnly
        ' Other names the callers use for the values above.
        SofortOnly = eImmediateDateOnly
        Sofort = eImmediateDateOnly
        ImmediateIncome = eImmediateDateOnly
        QuoteRetirementDate_Sofort = eAllDates
        [Each] = eAllDates
        Unrestricted = eAllDates
        MinToMax = eDefferedOnly
        Both = eDefferedOnly
        NotImmediateIncome = eDefferedOnly
        FixedYears = eDefferedOnly
    End Enum
End Namespace
