' Holds one occupation entry, defaulting to id -1 and empty strings until set.
Namespace Products.GFV
Class OccupationGFV

    Sub New()
        OccupationId = -1
        Occupation = String.Empty
        OccupationGroup = String.Empty
    End Sub

    Public Property OccupationId As Short
    Public Property Occupation As String
    Public Property OccupationGroup As String

End Class
End Namespace
