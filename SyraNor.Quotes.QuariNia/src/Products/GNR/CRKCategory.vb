' The numbered categories have values out of order: CRK_2 is 0, so an unset value is CRK_2, then
' CRK_3 1, CRK_1 2, CRK_5 3, CRK_4 4. The named categories follow at 5 to 24.
Namespace Products.GNR
    Public Enum CRKCategory
        CRK_1 = 2
        CRK_2 = 0
        CRK_3 = 1
        CRK_4 = 4
        CRK_5 = 3
        ' Further values the callers use.
        Aggressive = 5
        CAT_CK = 6
        CAT_CR = 7
        CAT_KIG = 8
        CAT_KUS = 9
        CAT_KUS_KIG = 10
        Cautious = 11
        Conservative = 12
        Defensive = 13
        Dynamic = 14
        Growth = 15
        Mixed = 16
        NA = 17
        NEG = 18
        NOCOMP = 19
        POS = 20
        Robust = 21
        Secure = 22
        Standard = 23
        ZERO = 24
    End Enum
End Namespace
