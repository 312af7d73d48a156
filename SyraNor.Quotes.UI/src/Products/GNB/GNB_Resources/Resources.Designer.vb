Namespace Products.GNB.GNB_Resources
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class GNB_ComboBoxes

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.UI.GNB_ComboBoxes", GetType(GNB_ComboBoxes).Assembly)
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

        Friend Shared ReadOnly Property cmbCalculationBasis5() As String
            Get
                Return ResourceManager.GetString("cmbCalculationBasis5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbWOPdeferredPeriod0() As String
            Get
                Return ResourceManager.GetString("cmbWOPdeferredPeriod0", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbWOPdeferredPeriod1() As String
            Get
                Return ResourceManager.GetString("cmbWOPdeferredPeriod1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmbWOPdeferredPeriod2() As String
            Get
                Return ResourceManager.GetString("cmbWOPdeferredPeriod2", resourceCulture)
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

        Friend Shared ReadOnly Property Dynamic0Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic0Percent", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Dynamic3Percent() As String
            Get
                Return ResourceManager.GetString("Dynamic3Percent", resourceCulture)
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

        Friend Shared ReadOnly Property DynamicBBG() As String
            Get
                Return ResourceManager.GetString("DynamicBBG", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DynamicKeine() As String
            Get
                Return ResourceManager.GetString("DynamicKeine", resourceCulture)
            End Get
        End Property
    End Class

    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class GNB_Helplines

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.UI.GNB_Helplines", GetType(GNB_Helplines).Assembly)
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
