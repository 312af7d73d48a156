' The nine e-prefixed members take 0 to 8, with e100Commission at 0, and C0 to CustomDerived are
' fixed at 9 to 14 directly after them, without overlap.
Namespace Products.GIR


    Public Enum EnumCommissionOptions
        e100Commission
        e90Commission
        e75Commission
        e50Commission
        e25Commission
        e0Commission
        eHPCommission
        eKPCommission
        eBankCommission
        ' Further values the callers use.
        C0 = 9
        C1 = 10
        C2 = 11
        C3 = 12
        C5 = 13
        CustomDerived = 14


    End Enum

End Namespace
