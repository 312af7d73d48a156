' Five categories, each equal to its suffix: FGG_0 is 0, FGG_4 is 4.
Namespace Products.FKP


    Public Enum FGGCategory

        FGG_0
        FGG_1
        FGG_2
        FGG_3
        FGG_4

    End Enum

End Namespace
