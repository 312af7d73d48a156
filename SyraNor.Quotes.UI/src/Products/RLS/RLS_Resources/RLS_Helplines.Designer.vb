Namespace Products.RLS.RLS_Resources
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class RLS_Helplines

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.UI.RLS_Helplines", GetType(RLS_Helplines).Assembly)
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

        Friend Shared ReadOnly Property chkIsDualLife() As String
            Get
                Return ResourceManager.GetString("chkIsDualLife", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chkIsSecondLife() As String
            Get
                Return ResourceManager.GetString("chkIsSecondLife", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chkLife1IsMotorcyclist() As String
            Get
                Return ResourceManager.GetString("chkLife1IsMotorcyclist", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chkLife1IsNonSmoker() As String
            Get
                Return ResourceManager.GetString("chkLife1IsNonSmoker", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chkLife2IsMotorcyclist() As String
            Get
                Return ResourceManager.GetString("chkLife2IsMotorcyclist", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chkLife2IsNonSmoker() As String
            Get
                Return ResourceManager.GetString("chkLife2IsNonSmoker", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbBenefitBasis() As String
            Get
                Return ResourceManager.GetString("cmbBenefitBasis", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbCalculationBasis() As String
            Get
                Return ResourceManager.GetString("cmbCalculationBasis", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbIndexationRate() As String
            Get
                Return ResourceManager.GetString("cmbIndexationRate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbPolicyTerm() As String
            Get
                Return ResourceManager.GetString("cmbPolicyTerm", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbPremiumFrequency() As String
            Get
                Return ResourceManager.GetString("cmbPremiumFrequency", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdInfoBenefitBasis() As String
            Get
                Return ResourceManager.GetString("cmdInfoBenefitBasis", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdMotorcyclist1() As String
            Get
                Return ResourceManager.GetString("cmdMotorcyclist1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdMotorcyclist2() As String
            Get
                Return ResourceManager.GetString("cmdMotorcyclist2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdNonSmoker1() As String
            Get
                Return ResourceManager.GetString("cmdNonSmoker1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdNonSmoker2() As String
            Get
                Return ResourceManager.GetString("cmdNonSmoker2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property dtLife1DateOfBirth() As String
            Get
                Return ResourceManager.GetString("dtLife1DateOfBirth", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property dtLife2DateOfBirth() As String
            Get
                Return ResourceManager.GetString("dtLife2DateOfBirth", resourceCulture)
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

        Friend Shared ReadOnly Property txtLife1LifeCoverRatio() As String
            Get
                Return ResourceManager.GetString("txtLife1LifeCoverRatio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property txtLife1SumAssuredLifeCover() As String
            Get
                Return ResourceManager.GetString("txtLife1SumAssuredLifeCover", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property txtLife2LifeCoverRatio() As String
            Get
                Return ResourceManager.GetString("txtLife2LifeCoverRatio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property txtLife2SumAssuredLifeCover() As String
            Get
                Return ResourceManager.GetString("txtLife2SumAssuredLifeCover", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property txtPercentAddLife1() As String
            Get
                Return ResourceManager.GetString("txtPercentAddLife1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property txtPercentAddLife2() As String
            Get
                Return ResourceManager.GetString("txtPercentAddLife2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property txtPerMilleAddLife1() As String
            Get
                Return ResourceManager.GetString("txtPerMilleAddLife1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property txtPerMilleAddLife2() As String
            Get
                Return ResourceManager.GetString("txtPerMilleAddLife2", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
