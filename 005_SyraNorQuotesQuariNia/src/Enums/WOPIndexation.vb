Namespace Enums

    ''' <summary>
    ''' Implicit values 0 to 6; append new members last to keep them.
    ''' </summary>
    Public Enum WOPIndexation
        
        None
        
        OnePercent
        
        BBGPercent
        
        ThreePercent
        
        FivePercent
        
        SevenPercent
        
        TenPercent
    End Enum

End Namespace
