Namespace Products.GNP.GNP_Resources
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class GNP_ComboBoxes
        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.UI.GNP_ComboBoxes", GetType(GNP_ComboBoxes).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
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

        Friend Shared ReadOnly Property cmbBUDeferredPeriod0() As String
            Get
                Return ResourceManager.GetString("cmbBUDeferredPeriod0", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbBUDeferredPeriod1() As String
            Get
                Return ResourceManager.GetString("cmbBUDeferredPeriod1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbBUDeferredPeriod2() As String
            Get
                Return ResourceManager.GetString("cmbBUDeferredPeriod2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbCalculationBasis0() As String
            Get
                Return ResourceManager.GetString("cmbCalculationBasis0", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbCalculationBasis1() As String
            Get
                Return ResourceManager.GetString("cmbCalculationBasis1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbCalculationBasis2() As String
            Get
                Return ResourceManager.GetString("cmbCalculationBasis2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbCalculationBasis3() As String
            Get
                Return ResourceManager.GetString("cmbCalculationBasis3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbCalculationBasis4() As String
            Get
                Return ResourceManager.GetString("cmbCalculationBasis4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbPremiumFrequency0() As String
            Get
                Return ResourceManager.GetString("cmbPremiumFrequency0", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbPremiumFrequency1() As String
            Get
                Return ResourceManager.GetString("cmbPremiumFrequency1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbPremiumFrequency2() As String
            Get
                Return ResourceManager.GetString("cmbPremiumFrequency2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbPremiumFrequency3() As String
            Get
                Return ResourceManager.GetString("cmbPremiumFrequency3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbProductId0() As String
            Get
                Return ResourceManager.GetString("cmbProductId0", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbProductId1() As String
            Get
                Return ResourceManager.GetString("cmbProductId1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbWOPDeferredPeriod0() As String
            Get
                Return ResourceManager.GetString("cmbWOPDeferredPeriod0", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbWOPDeferredPeriod11() As String
            Get
                Return ResourceManager.GetString("cmbWOPDeferredPeriod11", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbWOPDeferredPeriod2() As String
            Get
                Return ResourceManager.GetString("cmbWOPDeferredPeriod2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Dynamic_0Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic_0Percent", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Dynamic_1_5Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic_1_5Percent", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Dynamic_10Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic_10Percent", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Dynamic_1Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic_1Percent", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Dynamic_2_5Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic_2_5Percent", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Dynamic_3_5Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic_3_5Percent", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Dynamic_3Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic_3Percent", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Dynamic_5Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic_5Percent", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Dynamic_7Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic_7Percent", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Dynamic_Keine() As String
            Get
                Return ResourceManager.GetString("Dynamic_Keine", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property String1() As String
            Get
                Return ResourceManager.GetString("String1", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
