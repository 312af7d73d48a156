''' <summary>
''' Shared codes used in the rate queries. FENTATIA_PENSION restricts every ProductGroup filter.
''' </summary>
Module mConstDefs

#Region " Class Level Vars "
    'Currencies
    Public Const CURRENCY_EU As Short = 4
    'Product Type
    Public Const FENTATIA_PENSION As Short = 6

    Public Const NUM_Q_RATES As Short = 124
#End Region

End Module
