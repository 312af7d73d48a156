Namespace Products.GNR


    ''' <summary>
    ''' Single_Prem is 0, Regular_Prem 1 and Both 2, not a combination.
    ''' </summary>
    Public Enum PremiumType
        Single_Prem
        Regular_Prem
        Both
    End Enum
End Namespace
