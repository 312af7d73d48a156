Namespace Products.BUS.BUS_Resources

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend Class BUS_ComboBoxes

    Private Shared resourceMan As Global.System.Resources.ResourceManager

    Private Shared resourceCulture As Global.System.Globalization.CultureInfo

    Friend Sub New()
        MyBase.New()
    End Sub

    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.UI.BUS_ComboBoxes", GetType(BUS_ComboBoxes).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property

    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set(ByVal value As Global.System.Globalization.CultureInfo)
            resourceCulture = value
        End Set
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

    Friend Shared ReadOnly Property cmbDeferredPeriod0() As String
        Get
            Return ResourceManager.GetString("cmbDeferredPeriod0", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmbDeferredPeriod1() As String
        Get
            Return ResourceManager.GetString("cmbDeferredPeriod1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmbDeferredPeriod2() As String
        Get
            Return ResourceManager.GetString("cmbDeferredPeriod2", resourceCulture)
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
End Class

End Namespace
