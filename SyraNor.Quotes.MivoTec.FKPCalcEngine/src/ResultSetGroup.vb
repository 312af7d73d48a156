''' <summary>
''' Growable list of ResultSet, one per index. Both get and set append empty ResultSets up to the
''' index, so a get at index 0 or more always returns a live set that callers can write into.
''' </summary>
Friend Class ResultSetGroup

    Dim _Resultset As List(Of ResultSet)

    Default Public Property ResultSet(ByVal index As Integer) As ResultSet
        Get
            If _Resultset.Count <= index Then
                While _Resultset.Count < index + 1

                    _Resultset.Add(New ResultSet)

                End While
            End If
            Return _Resultset(index)
        End Get
        Set(ByVal value As ResultSet)
            If _Resultset.Count <= index Then
                While _Resultset.Count < index + 1
                    _Resultset.Add(New ResultSet)
                End While
            End If
            _Resultset(index) = value
        End Set
    End Property

    Public Sub New()
        _Resultset = New List(Of ResultSet)
    End Sub

End Class
