Imports SyraNor.Quotes.TalriLia.Products
Imports SyraNor.Quotes.MelvaVel
Imports SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods

Namespace Global.SyraNor.Quotes.TalriLia.Utility
    ''' <summary>
    ''' Holds only shared helpers.
    ''' </summary>
    Public NotInheritable Class JaltaZo

#Region "Private Constructor"

        Private Sub New()
            ' This class is not to be instantiated
        End Sub

#End Region

#Region "Translate Text by TextId"

        Public Shared Function GetText(ByVal textId As Object) As String

            Dim localisedString As String = String.Empty

            ' If the id is Nothing or its text is empty, String.Empty is returned and Localisation
            ' is never called.
            If textId IsNot Nothing AndAlso Not String.IsNullOrEmpty(textId.ToString()) Then

                localisedString = Localisation.GetText(textId.ToString().ToInt32())

            End If

            Return localisedString

        End Function

        ''' <summary>
        ''' gets text and replaces the macro found in the text i.e. {TITLE} by the value of insertValue as found in the text
        ''' </summary>
        ''' <param name="textId">The text id.</param>
        ''' <param name="insertValue">The insert value.</param>
        Public Shared Function GetText(ByVal textId As Object, ByVal insertValue As String) As String
            Dim localisedString As String = String.Empty

            ' Both the id and insertValue must be non-empty. If insertValue is missing, the result
            ' is an empty string, not the text with its placeholder left in.
            If textId IsNot Nothing AndAlso (Not String.IsNullOrEmpty(textId.ToString()) And (Not String.IsNullOrEmpty(insertValue))) Then

                localisedString = Localisation.GetText(textId.ToString().ToInt32(), insertValue)

            End If

            Return localisedString
        End Function

#End Region

    End Class
End Namespace
