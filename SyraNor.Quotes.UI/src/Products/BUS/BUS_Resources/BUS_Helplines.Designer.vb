Namespace Products.BUS.BUS_Resources

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend Class BUS_Helplines

    Private Shared resourceMan As Global.System.Resources.ResourceManager

    Private Shared resourceCulture As Global.System.Globalization.CultureInfo

    Friend Sub New()
        MyBase.New()
    End Sub

    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.UI.BUS_Helplines", GetType(BUS_Helplines).Assembly)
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

    Friend Shared ReadOnly Property chkIsNonSmoker() As String
        Get
            Return ResourceManager.GetString("chkIsNonSmoker", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmbCalculationBasis() As String
        Get
            Return ResourceManager.GetString("cmbCalculationBasis", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmbClaimEndAge() As String
        Get
            Return ResourceManager.GetString("cmbClaimEndAge", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmbDeferredPeriod() As String
        Get
            Return ResourceManager.GetString("cmbDeferredPeriod", resourceCulture)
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

    Friend Shared ReadOnly Property cmbPremiumFrequency() As String
        Get
            Return ResourceManager.GetString("cmbPremiumFrequency", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmbProductId() As String
        Get
            Return ResourceManager.GetString("cmbProductId", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmbRetirementAge() As String
        Get
            Return ResourceManager.GetString("cmbRetirementAge", resourceCulture)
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

    Friend Shared ReadOnly Property dtDateOfBirth() As String
        Get
            Return ResourceManager.GetString("dtDateOfBirth", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property dtPolicyStartDate() As String
        Get
            Return ResourceManager.GetString("dtPolicyStartDate", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property TransferToOnline() As String
        Get
            Return ResourceManager.GetString("TransferToOnline", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property txtCalculationBasisAmount() As String
        Get
            Return ResourceManager.GetString("txtCalculationBasisAmount", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property txtLoadingPercent() As String
        Get
            Return ResourceManager.GetString("txtLoadingPercent", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property txtLoadingPerMille() As String
        Get
            Return ResourceManager.GetString("txtLoadingPerMille", resourceCulture)
        End Get
    End Property
End Class

End Namespace
