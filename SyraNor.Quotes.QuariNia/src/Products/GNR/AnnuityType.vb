Namespace Products.GNR


    ''' <summary>
    ''' TeilDynamishce is 0 and the default; name lookups must match these spellings.
    ''' </summary>
    Public Enum AnnuityType
        TeilDynamishce
        Dynamishce
        ' Further values the callers use.
        NOMINAL_LOADED = 2
        ' Other names the callers use for the values above.
        Level = TeilDynamishce
        Indexed = Dynamishce
    End Enum

End Namespace
