' Collects messages under one IsValid flag that starts False. Merge appends another result's
' messages and copies its IsValid only while this flag is True, so merging can lower the flag but
' never raise it.
Imports SyraNor.Quotes.QuariNia.Validation

Namespace Validation

    Public Class ValidationResult
        
        Public Property IsValid() As Boolean = False
        
        Public Property Messages() As List(Of ValidationMessage) = New List(Of ValidationMessage)()

        
        Public Sub Merge(ByVal ValidationResult As ValidationResult)
            
            Messages.AddRange(ValidationResult.Messages)
            
            ' A fresh result stays False whatever is merged into it, unless IsValid was set True
            ' beforehand.
            If IsValid Then
                
                Me.IsValid = ValidationResult.IsValid
            End If
        End Sub

        
        Public Function FilterMessages(ByVal SeverityFilter As ErrorSeverity) As List(Of ValidationMessage)

            Return Messages.FindAll(Function(message As ValidationMessage) message.Severity = SeverityFilter)
        
        End Function

        
        Public Sub SortMessages()
            
            ' The order is Failure, Warning, Info, Success. Messages of any other severity, such
            ' as HardWarning, are not carried into the new list.
            Dim NewMessagesList As List(Of ValidationMessage) = FilterMessages(ErrorSeverity.Failure)
            NewMessagesList.AddRange(FilterMessages(ErrorSeverity.Warning))
            NewMessagesList.AddRange(FilterMessages(ErrorSeverity.Info))
            NewMessagesList.AddRange(FilterMessages(ErrorSeverity.Success))

            ' Messages is replaced by a new list, not reordered in place.
            Messages = NewMessagesList
        End Sub
            
    End Class

End Namespace
