Imports System.Text.RegularExpressions

''' <summary>
''' The program's texts by id: every caption, label and message is a numeric id (a control's
''' Tag, a GCV constant, or a literal in the calling code).
''' </summary>
Public NotInheritable Class Localisation

    Private Sub New()
    End Sub

    ''' <summary>
    ''' The text of the id, or String.Empty where the store has none.
    ''' </summary>
    Public Shared Function GetText(ByVal id As Integer) As String
        Return MelvaVelManager.GetEntry(id)
    End Function

    ''' <summary>
    ''' The text of the id with each macro in braces, e.g. {0} or {TITLE}, replaced by insertValue.
    ''' </summary>
    Public Shared Function GetText(ByVal id As Integer, ByVal insertValue As String) As String
        Return Regex.Replace(GetText(id), "\{[^{}]*\}", Function(m As Match) insertValue)
    End Function

End Class
