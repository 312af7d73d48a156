Namespace Products.GNP.GNP_Resources
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class GNP_Helplines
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.UI.GNP_Helplines", GetType(GNP_Helplines).Assembly)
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
End Namespace
