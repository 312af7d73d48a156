Namespace Products.GNP

    ''' <summary>
    ''' Fund selections by their place in the GNP fund list (the guaranteed result rows show for
    ''' places 3 and 4, or no selection).
    ''' </summary>
    Friend Module modGNP_Quote
        Friend Enum enumFundSelectionLBtype
            _NoValueSelected = -1
            _3Name = 3
            _4Name = 4
        End Enum
    End Module

End Namespace
