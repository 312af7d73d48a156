' Two types fixed at 27 and 28, so 0 matches neither.
Namespace Products.RLS

    Public Enum RLSTypes

        RLS_Komfort = 27

        RLS_Optimal = 28

    End Enum

End Namespace
