''' <summary>
''' Auto-growing lists of Double indexed by position. Reading past the end returns 0.0 without
''' growing the list. Writing past the end first pads with zeros up to that index, so setting index
''' 5 on an empty set leaves six elements with 0 through 4 at zero. ResultSetGroup pads on both get
''' and set with new empty ResultSet objects, so reading any non-negative group index returns a
''' usable set. Clear empties a set, so later reads return 0.0.
''' </summary>
Class ResultSet
    Private _ValueElement As New System.Collections.Generic.List(Of Double)
    Default Public Property ValueElement(ByVal index As Integer) As Double
        Get
            Dim valueToReturn As Double
            If Me._ValueElement.Count > index Then
                valueToReturn = Me._ValueElement(index)
            Else
                valueToReturn = 0.0
            End If
            Return valueToReturn
        End Get
        Set(value As Double)
            If Me._ValueElement.Count <= index Then
                Do While Me._ValueElement.Count < index + 1
                    Me._ValueElement.Add(New Double)
                Loop
            End If
            Me._ValueElement(index) = value
        End Set
    End Property

    Public Sub Clear()
        Me._ValueElement.Clear()
    End Sub

End Class

Class ResultSetGroup
    Private _Resultset As New System.Collections.Generic.List(Of ResultSet)
    Default Public Property ResultSet(ByVal index As Integer) As ResultSet
        Get
            If Me._Resultset.Count <= index Then
                Do While Me._Resultset.Count < index + 1
                    Me._Resultset.Add(New ResultSet)
                Loop
            End If
            Return Me._Resultset(index)
        End Get
        Set(value As ResultSet)
            If Me._Resultset.Count <= index Then
                Do While Me._Resultset.Count < index + 1
                    Me._Resultset.Add(New ResultSet)
                Loop
            End If
            Me._Resultset(index) = value
        End Set
    End Property

End Class
