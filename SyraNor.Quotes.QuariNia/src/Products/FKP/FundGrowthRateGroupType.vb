Namespace Products.FKP

    ''' <summary>
    ''' FKP_Input.FundGrowthGroup: the growth group whose rate table FundGrowthRate indexes.
    ''' </summary>
    Public Enum FundGrowthRateGroupType
        Group0 = 0
        Group1 = 1
    End Enum

End Namespace
