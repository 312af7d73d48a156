''' <summary>
''' Holds one fund allocation: a type, a whole-number percentage and a name. A new Fund starts at 0
''' percent, and Clone returns a shallow member-wise copy.
''' </summary>
Public Class Fund

#Region "Constructors"

    Public Sub New()
        percentage = 0
    End Sub

    Public Sub New(ByVal ft As Enums.FundType, ByVal fp As Int32)
        type = ft
        percentage = fp
    End Sub

#End Region

#Region "Properties"

    Public Property name() As String

    Public Property percentage() As Int32

    Public Property type() As Enums.FundType


#End Region

    Public Function Clone() As Fund
        Return Me.MemberwiseClone()
    End Function


End Class
