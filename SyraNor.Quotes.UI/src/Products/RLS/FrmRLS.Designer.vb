Namespace Products.RLS

Partial Friend Class FrmRLS
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private _appMode As String = AppMode
    Private _dobChanged As Boolean = False

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        SuppressEvents = True
        InitializeComponent()
        SuppressEvents = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
