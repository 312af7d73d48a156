' Creates the form with SuppressEvents raised only while designer controls are initialized, and on
' disposal releases the designer component container before the base form's own cleanup.
Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.VALBERELDataAccess
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuotationXpress
Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.QuotesWebUtils
Imports SyraNor.Quotes.UI.Helpers
Imports SyraNor.Quotes.MelvaVel


Namespace Products.GNB
Partial Friend Class FrmGNB
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    'Required by the Windows Form Designer

#Region "Declarations"

    Private _dobChanged As Boolean = False
    Private _UIUpdating_ As Boolean = False

#End Region

    Sub New()
        ' Any handler that checks SuppressEvents ignores events fired while InitializeComponent
        ' builds the controls.
        SuppressEvents = True
        InitializeComponent()
        SuppressEvents = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed components are released only when Disposing is True, not on the finalizer path.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base cleanup runs even when there is no component container.
        MyBase.Dispose(Disposing)
    End Sub

End Class
End Namespace
