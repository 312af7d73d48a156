' Holds one occupation's id, name and class; the constructor starts both numbers at -1 and the
' name empty.
Namespace Products.SKV
Friend Class OccupationSKV

    Public Sub New()
        OccupationId = -1
        Occupation = String.Empty
        OccupationClass = -1
    End Sub

#Region "Properties"
    Public Property OccupationId() As Short
    Public Property Occupation() As String
    Public Property OccupationClass() As Short
#End Region

End Class
End Namespace
