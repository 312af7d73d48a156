Namespace Products.GNR
    ''' <summary>
    ''' Values are not in name order: CRK_2 is 0 and CRK_1 is 2.
    ''' </summary>
    Public Enum CRKCategory
        CRK_1 = 2
        CRK_2 = 0
        CRK_3 = 1
        CRK_4 = 4
        CRK_5 = 3
    End Enum
End Namespace
