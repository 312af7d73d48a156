Option Strict On
Option Explicit On


Namespace Products.GNR.GNR_Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class GNR_Helplines
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.UI.GNR_Helplines", GetType(GNR_Helplines).Assembly)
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
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property ChkFENTATIA() As String
            Get
                Return ResourceManager.GetString("ChkFENTATIA", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chkWOPIsIndexed() As String
            Get
                Return ResourceManager.GetString("chkWOPIsIndexed", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbBU() As String
            Get
                Return ResourceManager.GetString("cmbBU", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbBUDeferredPeriod() As String
            Get
                Return ResourceManager.GetString("cmbBUDeferredPeriod", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbCI() As String
            Get
                Return ResourceManager.GetString("cmbCI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbClaimEndAge() As String
            Get
                Return ResourceManager.GetString("cmbClaimEndAge", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbDeskWorkAllocation() As String
            Get
                Return ResourceManager.GetString("cmbDeskWorkAllocation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbEducation() As String
            Get
                Return ResourceManager.GetString("cmbEducation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbOccupation() As String
            Get
                Return ResourceManager.GetString("cmbOccupation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbPostClaimEscalation() As String
            Get
                Return ResourceManager.GetString("cmbPostClaimEscalation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbPreClaimIndexation() As String
            Get
                Return ResourceManager.GetString("cmbPreClaimIndexation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbWaiverOfPremium() As String
            Get
                Return ResourceManager.GetString("cmbWaiverOfPremium", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbWOPdeferredPeriod() As String
            Get
                Return ResourceManager.GetString("cmbWOPdeferredPeriod", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CmbWopIndexationRate() As String
            Get
                Return ResourceManager.GetString("CmbWopIndexationRate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmdEducationInfo() As String
            Get
                Return ResourceManager.GetString("cmdEducationInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmdMaxAgeOfCoverInfo() As String
            Get
                Return ResourceManager.GetString("cmdMaxAgeOfCoverInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmdOccupationInfo() As String
            Get
                Return ResourceManager.GetString("cmdOccupationInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmdWopIndexationInfo() As String
            Get
                Return ResourceManager.GetString("cmdWopIndexationInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property txtDisabilityBenefit() As String
            Get
                Return ResourceManager.GetString("txtDisabilityBenefit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property txtDisabilityTerm() As String
            Get
                Return ResourceManager.GetString("txtDisabilityTerm", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property txtLifeCoverBenefit() As String
            Get
                Return ResourceManager.GetString("txtLifeCoverBenefit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property txtMonatsrente() As String
            Get
                Return ResourceManager.GetString("txtMonatsrente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property txtFENTATIAFundPercentage() As String
            Get
                Return ResourceManager.GetString("txtFENTATIAFundPercentage", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class GNR_ComboBoxes
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.UI.GNR_ComboBoxes", GetType(GNR_ComboBoxes).Assembly)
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
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property cbSPpaymentMode0() As String
            Get
                Return ResourceManager.GetString("cbSPpaymentMode0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cbSPpaymentMode1() As String
            Get
                Return ResourceManager.GetString("cbSPpaymentMode1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cbSPpaymentMode2() As String
            Get
                Return ResourceManager.GetString("cbSPpaymentMode2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbAnnuityType0() As String
            Get
                Return ResourceManager.GetString("cmbAnnuityType0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbAnnuityType1() As String
            Get
                Return ResourceManager.GetString("cmbAnnuityType1", resourceCulture)
            End Get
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
        
        Friend Shared ReadOnly Property cmbCalculationBasisBU0() As String
            Get
                Return ResourceManager.GetString("cmbCalculationBasisBU0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbCalculationBasisBU1() As String
            Get
                Return ResourceManager.GetString("cmbCalculationBasisBU1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbCalculationBasisBU2() As String
            Get
                Return ResourceManager.GetString("cmbCalculationBasisBU2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbCalculationBasisBU3() As String
            Get
                Return ResourceManager.GetString("cmbCalculationBasisBU3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbCalculationBasisBU4() As String
            Get
                Return ResourceManager.GetString("cmbCalculationBasisBU4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbCalculationBasisBU5() As String
            Get
                Return ResourceManager.GetString("cmbCalculationBasisBU5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbPostClaimEscalation0() As String
            Get
                Return ResourceManager.GetString("cmbPostClaimEscalation0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbPostClaimEscalation1() As String
            Get
                Return ResourceManager.GetString("cmbPostClaimEscalation1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbPostClaimEscalation2() As String
            Get
                Return ResourceManager.GetString("cmbPostClaimEscalation2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbPreClaimIndexation0() As String
            Get
                Return ResourceManager.GetString("cmbPreClaimIndexation0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbPreClaimIndexation1() As String
            Get
                Return ResourceManager.GetString("cmbPreClaimIndexation1", resourceCulture)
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
        
        Friend Shared ReadOnly Property Dynamic0Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic0Percent", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Dynamic10Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic10Percent", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Dynamic1Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic1Percent", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Dynamic1pt5Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic1pt5Percent", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Dynamic2pt5Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic2pt5Percent", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Dynamic3Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic3Percent", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Dynamic3pt5Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic3pt5Percent", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Dynamic5Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic5Percent", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Dynamic7Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic7Percent", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DynamicKeine() As String
            Get
                Return ResourceManager.GetString("DynamicKeine", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
