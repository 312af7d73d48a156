Namespace GIR

    ''' <summary>
    ''' The GIR input's CalculationBasis, the index of the screen's basis list: Period (0) works out
    ''' the income from a known single premium, Premium (1) the single premium for a wanted income.
    ''' </summary>
    Friend Enum eCalculationBasis
        Period = 0
        Premium = 1
    End Enum

End Namespace
