Option Strict On
Option Explicit On

Imports System

Namespace GNP
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class GNP_Messages
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.TalriLia.GNP_Messages", GetType(GNP_Messages).Assembly)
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
        
        Friend Shared ReadOnly Property AgeAtCommencementFailure() As String
            Get
                Return ResourceManager.GetString("AgeAtCommencementFailure", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AgeLessThanOccupationMaxAge() As String
            Get
                Return ResourceManager.GetString("AgeLessThanOccupationMaxAge", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BenefitCombinationWarning() As String
            Get
                Return ResourceManager.GetString("BenefitCombinationWarning", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BenefitIncreaseMinFailure() As String
            Get
                Return ResourceManager.GetString("BenefitIncreaseMinFailure", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BenefitOutsideLimitFailure() As String
            Get
                Return ResourceManager.GetString("BenefitOutsideLimitFailure", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BUTooHigh() As String
            Get
                Return ResourceManager.GetString("BUTooHigh", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BUTooLow() As String
            Get
                Return ResourceManager.GetString("BUTooLow", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CIGreaterthanMaturityValue() As String
            Get
                Return ResourceManager.GetString("CIGreaterthanMaturityValue", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CIGreaterThanMax() As String
            Get
                Return ResourceManager.GetString("CIGreaterThanMax", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CILessThanMin() As String
            Get
                Return ResourceManager.GetString("CILessThanMin", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DeathBenefitGreaterThanMax() As String
            Get
                Return ResourceManager.GetString("DeathBenefitGreaterThanMax", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DeathBenefitLessThanMin() As String
            Get
                Return ResourceManager.GetString("DeathBenefitLessThanMin", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FundCountNotValid() As String
            Get
                Return ResourceManager.GetString("FundCountNotValid", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FundsPercentageNotValid() As String
            Get
                Return ResourceManager.GetString("FundsPercentageNotValid", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InValidMaturityDate() As String
            Get
                Return ResourceManager.GetString("InValidMaturityDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoFundSelection() As String
            Get
                Return ResourceManager.GetString("NoFundSelection", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OccupationDeclined() As String
            Get
                Return ResourceManager.GetString("OccupationDeclined", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RecalBenefitLimitFailure() As String
            Get
                Return ResourceManager.GetString("RecalBenefitLimitFailure", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RegPremiumBenefitFailure() As String
            Get
                Return ResourceManager.GetString("RegPremiumBenefitFailure", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SelectAnOccupation() As String
            Get
                Return ResourceManager.GetString("SelectAnOccupation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SinglePremiumBenefitFailure() As String
            Get
                Return ResourceManager.GetString("SinglePremiumBenefitFailure", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SinglePremiumTopUpWarning() As String
            Get
                Return ResourceManager.GetString("SinglePremiumTopUpWarning", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SP_OutsideLimits() As String
            Get
                Return ResourceManager.GetString("SP_OutsideLimits", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FENTATIAWarning() As String
            Get
                Return ResourceManager.GetString("FENTATIAWarning", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
