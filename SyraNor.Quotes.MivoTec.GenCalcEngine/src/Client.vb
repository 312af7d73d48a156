''' <summary>
''' Holds age next birthday, sex, smoker status and occupation class; Clone returns a shallow
''' MemberwiseClone copy.
''' </summary>
Public Class Client
    Friend AgeNext As Integer

    Friend iSex As Enumerators.EnumGender
    Friend SmokerStatus As Enumerators.SmokerStatusType
    Friend OccupationClass As Integer


    Public Sub New()

    End Sub
    Public Function Clone() As Client
        Return CType(Me.MemberwiseClone, SyraNor.Quotes.MivoTec.GenCalcEngine.Client)

    End Function
End Class
