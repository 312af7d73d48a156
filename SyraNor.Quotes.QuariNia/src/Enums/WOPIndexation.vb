' Indexation choices numbered 0 to 9: the seven percentage-style members take 0 to 6 in order, and
' QPPIndexed, INDIVIDUAL and Lebenshaltungskostenindex follow at 7, 8 and 9.
Namespace Enums

    Public Enum WOPIndexation
        
        None
        
        OnePercent
        
        BBGPercent
        
        ThreePercent
        
        FivePercent
        
        SevenPercent
        
        TenPercent
        ' Further values the callers use.
        QPPIndexed = 7
        INDIVIDUAL = 8
        Lebenshaltungskostenindex = 9
        ' Other names the callers use for the values above.
        NotIndexed = None
        ''' <summary>
        ''' Each alias equals its target, so NO and None compare equal, and Enum.ToString may return
        ''' any name that shares a value.
        ''' </summary>
        NO = None
        Wahlbaustein_Nein = None
        Indexed1 = OnePercent
        ONE = OnePercent
        BBG = BBGPercent
        Indexed3 = ThreePercent
        THREE = ThreePercent
        Wahlbaustein_3_Prozent = ThreePercent
        Indexed5 = FivePercent
        FIVE = FivePercent
        Indexed7 = SevenPercent
        SEVEN = SevenPercent
        Indexed10 = TenPercent
        TEN = TenPercent
    End Enum

End Namespace
