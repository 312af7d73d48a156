Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.BusinessRules.Print
Imports SyraNor.BusinessRules
Imports SyraNor.Quotes.Domain
Namespace BaseClasses

    ''' <summary>
    ''' Every override here has an empty body, so ClearCalculationOutput, RefreshForm, PopulateForm
    ''' and the other steps change nothing on this class. IsRated has no Return statement, so it
    ''' yields the Boolean default False. Product screens that derive from this form supply the
    ''' working steps.
    ''' </summary>
    Friend Class QuoteForm
        Inherits QuoteFormBase


        ''' <summary>
        ''' Clear the output.
        ''' </summary>
        Protected Overrides Sub ClearCalculationOutput(ByVal resetBrokerCommission As Boolean)
        End Sub

        ''' <summary>
        ''' Called when the form initialises.
        ''' </summary>
        Protected Overrides Sub ConfigureBrokerCommissionOptions()
        End Sub

        ''' <summary>
        ''' Called when the form initialises.
        ''' </summary>
        Protected Overrides Sub ConfigureControls()
        End Sub

        ''' <summary>
        ''' Call when it is appropriate to enable broker commission options to be altered
        ''' </summary>
        Protected Overrides Sub EnableBrokerCommissionOptions()
        End Sub

        ''' <summary>
        ''' Call when it is appropriate to enable calculation
        ''' </summary>
        Protected Overrides Sub EnableCalculation()
        End Sub

        ''' <summary>
        ''' Fill any combos
        ''' </summary>
        Protected Overrides Sub FillCombos()
        End Sub

        ''' <summary>
        ''' Return false if not rated.
        ''' </summary>
        Protected Overrides Function IsRated() As Boolean
        End Function

        ''' <summary>
        ''' Populate the form item. Sets up the UI and gets things ready to read.
        ''' </summary>
        Protected Overrides Sub PopulateForm()
        End Sub

        ''' <summary>
        ''' Call to refresh the screen
        ''' </summary>
        Protected Overrides Sub RefreshForm(ByVal resetBrokerCommission As Boolean, ByVal resetBenefitFields As Boolean, ByVal forceRefresh As Boolean)
        End Sub

    End Class
End Namespace
