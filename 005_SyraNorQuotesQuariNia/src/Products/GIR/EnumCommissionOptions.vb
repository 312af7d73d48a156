Namespace Products.GIR


    ''' <summary>
    ''' Implicit 0 to 8; the value is not the percentage, for example e90Commission is 1.
    ''' </summary>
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


    End Enum

End Namespace
