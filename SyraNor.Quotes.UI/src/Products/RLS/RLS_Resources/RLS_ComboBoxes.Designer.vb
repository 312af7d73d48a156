Imports System

Namespace Products.RLS.RLS_Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class RLS_ComboBoxes
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.UI.RLS_ComboBoxes", GetType(RLS_ComboBoxes).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to At claim-time option.
        '''</summary>
        Friend Shared ReadOnly Property cmbBenefitBasis0() As String
            Get
                Return ResourceManager.GetString("cmbBenefitBasis0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Constant benefit option .
        '''</summary>
        Friend Shared ReadOnly Property cmbBenefitBasis1() As String
            Get
                Return ResourceManager.GetString("cmbBenefitBasis1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Premium value.
        '''</summary>
        Friend Shared ReadOnly Property cmbCalculationBasis0() As String
            Get
                Return ResourceManager.GetString("cmbCalculationBasis0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Sum assured.
        '''</summary>
        Friend Shared ReadOnly Property cmbCalculationBasis1() As String
            Get
                Return ResourceManager.GetString("cmbCalculationBasis1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Level.
        '''</summary>
        Friend Shared ReadOnly Property cmbIndexationRate0() As String
            Get
                Return ResourceManager.GetString("cmbIndexationRate0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 3% Compound.
        '''</summary>
        Friend Shared ReadOnly Property cmbIndexationRate1() As String
            Get
                Return ResourceManager.GetString("cmbIndexationRate1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 5% Compound.
        '''</summary>
        Friend Shared ReadOnly Property cmbIndexationRate2() As String
            Get
                Return ResourceManager.GetString("cmbIndexationRate2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Annual.
        '''</summary>
        Friend Shared ReadOnly Property cmbPremiumFrequency0() As String
            Get
                Return ResourceManager.GetString("cmbPremiumFrequency0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Semi-annual.
        '''</summary>
        Friend Shared ReadOnly Property cmbPremiumFrequency1() As String
            Get
                Return ResourceManager.GetString("cmbPremiumFrequency1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Quarterly.
        '''</summary>
        Friend Shared ReadOnly Property cmbPremiumFrequency2() As String
            Get
                Return ResourceManager.GetString("cmbPremiumFrequency2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Monthly.
        '''</summary>
        Friend Shared ReadOnly Property cmbPremiumFrequency3() As String
            Get
                Return ResourceManager.GetString("cmbPremiumFrequency3", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
