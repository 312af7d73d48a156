''' <summary>
''' Year-indexed list of doubles. Reading past the end returns 0 without growing the list. Writing
''' past the end pads with zeros first, so setting index 3 on an empty set gives 0, 0, 0, value.
''' </summary>
Friend Class ResultSet
    Dim _Year As List(Of Double)

    Default Public Property Year(ByVal index As Integer) As Double
        Get
            If _Year.Count > index Then
                Return _Year(index)
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Double)
            If _Year.Count <= index Then
                While _Year.Count < index + 1
                    _Year.Add(0)
                End While
            End If
            _Year(index) = value
        End Set
    End Property


    Public Sub New()
        _Year = New List(Of Double)
    End Sub

End Class
