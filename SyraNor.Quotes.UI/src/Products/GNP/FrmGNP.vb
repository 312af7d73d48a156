' Part of a quote form class that holds its state: a flag for date-of-birth or age entry, a second
' flag, two input objects of the same product type, and lookup lists for occupation, education
' level and desk-work allocation.
Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.MelvaVel.Localisation
Imports SyraNor.Quotes.VALBERELDataAccess


Namespace Products.GNP
Partial Friend Class FrmGNP
    Inherits QuoteForm
#Region " Private Members "
    '=====================================================================================
    ' A boolean switch to track whether the users data entry for DOB or Age is underway.
    Private _dobChanged As Boolean
    Private _UI_Is_Updating As Boolean

    Public Property StartInputData As SyraNor.Quotes.QuariNia.Products.GNP.GNP_Input

    ''' <summary>
    ''' Holds the input used for the last calculation, separately from StartInputData, though both
    ''' share one type.
    ''' </summary>
    Public Property LastCalculationInputData As SyraNor.Quotes.QuariNia.Products.GNP.GNP_Input

    Private Property Occupations As List(Of Lookups.Occupation)
    Private Property Education As List(Of Lookups.LevelOfEducation)
    Private Property DeskWorkAllocation As List(Of Lookups.DeskWorkAllocation)
#End Region

End Class
End Namespace
