Namespace BUS.Reports
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")> _
    Friend Class BUS_ReportStrings

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.BelveRa.BUS_ReportStrings", GetType(BUS_ReportStrings).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Allocation0To24() As String
            Get
                Return ResourceManager.GetString("Allocation0To24", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Allocation25To49() As String
            Get
                Return ResourceManager.GetString("Allocation25To49", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Allocation50To74() As String
            Get
                Return ResourceManager.GetString("Allocation50To74", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Allocation75To100() As String
            Get
                Return ResourceManager.GetString("Allocation75To100", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DeferredPeriod0() As String
            Get
                Return ResourceManager.GetString("DeferredPeriod0", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DeferredPeriod1() As String
            Get
                Return ResourceManager.GetString("DeferredPeriod1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DeferredPeriod2() As String
            Get
                Return ResourceManager.GetString("DeferredPeriod2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FreqHalfYearly() As String
            Get
                Return ResourceManager.GetString("FreqHalfYearly", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FreqMonthly() As String
            Get
                Return ResourceManager.GetString("FreqMonthly", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FreqQuarterly() As String
            Get
                Return ResourceManager.GetString("FreqQuarterly", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FreqYearly() As String
            Get
                Return ResourceManager.GetString("FreqYearly", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Indexation3() As String
            Get
                Return ResourceManager.GetString("Indexation3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property IndexationKeine() As String
            Get
                Return ResourceManager.GetString("IndexationKeine", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
