Imports SyraNor.Quotes.QuariNia.Enums

Namespace Benefits

    ''' <summary>
    ''' Waiver of premium rider of GNB, GNP and GNR.
    ''' </summary>
    Public Class WOPSettings

        Public Property HasBenefit As Boolean
        Public Property PercentAdd As Integer
        Public Property IndexationRate As WOPIndexation

        ''' <summary>
        ''' Only PercentAdd decides this: 0 or below gives False, and IndexationRate has no effect.
        ''' </summary>
        Public ReadOnly Property HasRating As Boolean
            Get
                Return PercentAdd > 0
            End Get
        End Property

        Public Function IsEqual(ByVal other As WOPSettings) As Boolean
            ' All three properties must match, and AndAlso stops at the first that differs; other
            ' must not be Nothing.
            Return HasBenefit = other.HasBenefit AndAlso PercentAdd = other.PercentAdd AndAlso
                IndexationRate = other.IndexationRate
        End Function

    End Class

End Namespace
