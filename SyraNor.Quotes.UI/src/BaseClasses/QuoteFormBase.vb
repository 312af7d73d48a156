Imports SyraNor.Quotes.TalriLia 'for coded options
Imports SyraNor.Quotes.QuariNia

Namespace BaseClasses

    ''' <summary>
    ''' Base type for all Quote user controls (where they aren't controls, but full "pages" 
    '''   i.h. The "Form" for a dedicated type of quote.
    ''' </summary>
    Friend MustInherit Class QuoteFormBase

        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' A unique identifier for each Calculator type, as split by our current abstraction.
        ''' </summary>
        Public Property ProductId As Enums.Calculator_Types

        ''' <summary>
        ''' Give Child classes access to calling Quote Object, & it's properties
        ''' </summary>
        Public Property MainForm As MDIMain

        ''' <summary>
        ''' This must be global, else each subsequent Render uses the wrong value
        ''' Once set, we now have to reset the calculations (potentially, for health/group quotes) -- implicitly
        ''' </summary>
        Private _brokerCommissionCode As QuariNia.Enums.CommissionOptions

        Public Property BrokerCommissionCode() As Enums.CommissionOptions
            Get
                Return _brokerCommissionCode
            End Get
            Set(ByVal quotingBroker As Enums.CommissionOptions)
                'values changed => invalidate calculations based on that value
                _brokerCommissionCode = quotingBroker
                'reset calculation values, so the user cannot print with stale data
                ClearCalculationOutput(False) 'do NOT reset broker comm to NoComm!
            End Set
        End Property

        ''' <summary>
        ''' Specifies if we should avoid raising events from subordinate controls to the container form.
        '''   occurs predominantly only due to poor functional separation.
        ''' </summary>
        Public Property SuppressEvents As Boolean

        Private _appMode As String
        Public ReadOnly Property AppMode() As String
            Get
                If String.IsNullOrEmpty(_appMode) Then
                    _appMode = GetAppMode()
                End If
                Return _appMode
            End Get
        End Property

        ''' <summary>
        ''' Caches the list and content of Combo Boxes used in creating the form.
        ''' Refreshes the bound data anytime something alters the state of the data.
        '''   This does cause (expensive) Database IO.
        ''' </summary>
        Protected MustOverride Sub FillCombos()

        ''' <summary>
        ''' Handles visibility & type of commission options (Formerly 8 calls)
        ''' </summary>
        Protected MustOverride Sub ConfigureBrokerCommissionOptions()
        Protected MustOverride Sub EnableBrokerCommissionOptions()

        Protected MustOverride Sub ConfigureControls()
        Protected MustOverride Sub PopulateForm()

        ''' <summary>
        ''' Sets all outputs to zero; Will not reset broker commission, if passed explicitly that way
        ''' </summary>
        Protected MustOverride Sub ClearCalculationOutput(ByVal resetBrokerCommission As Boolean)

        ''' <summary>
        ''' Called when the quote-type is switched, to populate all the values in the tab
        ''' </summary>
        ''' <param name="resetBrokerCommission">Setting this value does NOT automatically invalidate the calculations.. yes, it should do that)</param>
        ''' <param name="forceRefresh">Occasionally, this must be called, when the PopulateForm has done some minimal updates, but others must be forced.</param>
        Protected MustOverride Sub RefreshForm(ByVal resetBrokerCommission As Boolean, ByVal resetBenefitFields As Boolean, ByVal forceRefresh As Boolean)

        ''' <summary>
        ''' Enables the Calculate/Print on all pages
        ''' Must be unrelated to the PopulateForm::GeneratePermitted, as the user can change the GeneratePermitted, regardless of the calculated-Status
        ''' </summary>
        Protected MustOverride Sub EnableCalculation()

        Protected MustOverride Function IsRated() As Boolean

        Public Overridable Function GetPrintOfferSettings() As Printing.PrintOfferSettings

            Return New Printing.PrintOfferSettings

        End Function

        ''' <summary>
        ''' Mono checks the screen's focused field each time the main window activates the screen,
        ''' three times as it is shown (Windows not at all), so the fields check nothing until it shows.
        ''' </summary>
        Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
            Dim checking As List(Of Control) = Fields(Me).Where(Function(c) c.CausesValidation).ToList()
            checking.ForEach(Sub(c) c.CausesValidation = False)
            Try
                MyBase.SetVisibleCore(value)
            Finally
                checking.ForEach(Sub(c) c.CausesValidation = True)
            End Try
        End Sub

        Private Shared Function Fields(ByVal parent As Control) As IEnumerable(Of Control)
            Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Fields(c)))
        End Function

        ''' <summary>
        ''' Mono's Close checks every field of the screen (Windows only the focused one), with a
        ''' message for each empty field of the quote being closed; closing checks none here.
        ''' </summary>
        Public Overrides Function ValidateChildren() As Boolean
            Return True
        End Function


    End Class

End Namespace
