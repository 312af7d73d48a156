''' <summary>
''' One growing column of Doubles, indexed from zero.
''' </summary>
Friend Class ResultSet
    Private _ValueElement As New List(Of Double) ' When initializing, count is zero

    ''' <summary>
    ''' Enumerable.Min throws InvalidOperationException on an empty column, so at least one element
    ''' must be set first.
    ''' </summary>
    Friend ReadOnly Property MinValue() As Double
        Get
            Dim newArray As Double()
            newArray = _ValueElement.ToArray

            MinValue = newArray.Min
        End Get
    End Property

    Friend ReadOnly Property Sum() As Double
        Get
            Sum = _ValueElement.Sum
        End Get
    End Property

    ''' <summary>
    ''' Running total of elements 0 to index inclusive. An index past the last element throws, and a
    ''' negative index gives 0.
    ''' </summary>
    Friend ReadOnly Property Sum(ByVal index As Integer) As Double
        Get
            Dim i As Integer
            Sum = 0

            ' Calculate Sum inclusive of index
            For i = 0 To index
                Sum += _ValueElement(i)
            Next
        End Get
    End Property

    'This property is used to return vector/column element value at a specific index
    Default Public Property ValueElement(ByVal index As Integer) As Double
        Get
            'Initialize variable
            Dim Data = 0.0

            'Retrieve value from vector/column at index location if exists
            If _ValueElement.Count > index Then Data = _ValueElement(index)

            ' An index at or past Count yields 0 and leaves the column unchanged.
            Return Data
        End Get
        Set(ByVal value As Double)
            ' Setting past the end pads with zeros. Setting index 3 on an empty column gives 0, 0,
            ' 0, value, and those zeros count in Sum and MinValue.
            While _ValueElement.Count <= index
                'Initialize vector/column values to zero when it does not exist at the index location
                _ValueElement.Add(0)
            End While

            'Store value at corresponding vector element
            _ValueElement(index) = value
        End Set
    End Property

    Public Sub Clear()
        _ValueElement.Clear()
    End Sub
End Class
