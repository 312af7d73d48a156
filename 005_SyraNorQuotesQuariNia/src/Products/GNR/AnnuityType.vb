Namespace Products.GNR


    ''' <summary>
    ''' TeilDynamishce is 0 and the default; name lookups must match these spellings.
    ''' </summary>
    Public Enum AnnuityType
        TeilDynamishce
        Dynamishce
    End Enum

End Namespace
