''' <summary>
''' Columns of results addressed by index, with missing columns created on demand.
''' </summary>
Friend Class ResultSetGroup
    Private _Resultset As New List(Of ResultSet) ' When initializing, count is zero

    'This property is used to return result vector/column at a specific index
    Default Public Property ResultSet(ByVal index As Integer) As ResultSet
        Get
            'Check if resultset vector/ column exists
            While _Resultset.Count <= index
                'Initialize resultset vector/column with new resultset  if does not exist at specified index
                _Resultset.Add(New ResultSet())
            End While

            ' Reading any index creates every missing column up to it, so this never returns
            ' Nothing but does grow the list.
            ResultSet = _Resultset(index)
        End Get
        Set(ByVal value As ResultSet)
            While _Resultset.Count <= index
                'Initialize resultset vector/column with new resultset  if does not exist at specified index
                _Resultset.Add(New ResultSet())
            End While

            _Resultset(index) = value
        End Set
    End Property
End Class
