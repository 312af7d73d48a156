' Lookup entry linking an education-level value to its display text and a default marker.
Imports SyraNor.Quotes
Imports SyraNor.Quotes.QuariNia
Namespace Lookups

    Public Class LevelOfEducation
        Public Property Id As QuariNia.Contacts.Contact_Enums.EducationLevels
        Public Property Description As String
        Public Property IsDefault As Boolean
        ''' <summary>
        ''' Gives list controls the Description rather than the class name.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Me.Description
        End Function
    End Class

End Namespace
