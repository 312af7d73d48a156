Option Strict On
Option Explicit On

Imports System

Namespace GNR
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class GNR_Messages
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.TalriLia.GNR_Messages", GetType(GNR_Messages).Assembly)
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
        '''  Looks up a localized string similar to Application&apos;s include Life Assured  is  less than the age specified for the chosen occupation code..
        '''</summary>
        Friend Shared ReadOnly Property AgeLessThanOccupationMaxAge() As String
            Get
                Return ResourceManager.GetString("AgeLessThanOccupationMaxAge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The Recalculated Benefit Amount Cannot exceed {0}.
        '''</summary>
        Friend Shared ReadOnly Property BenefitMaxLimitFailure() As String
            Get
                Return ResourceManager.GetString("BenefitMaxLimitFailure", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The Recalculated Benefit Amount must be greater than or equal to {0}.
        '''</summary>
        Friend Shared ReadOnly Property BenefitMinLimitFailure() As String
            Get
                Return ResourceManager.GetString("BenefitMinLimitFailure", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to You may only select a maximum of three funds..
        '''</summary>
        Friend Shared ReadOnly Property FundCountNotValid() As String
            Get
                Return ResourceManager.GetString("FundCountNotValid", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Either you have exceeded 100 percent or your percentages are less than 20 percent. Please amend this percentage to any value above or equal to 20 percent or below 100 percent for at least one fund..
        '''</summary>
        Friend Shared ReadOnly Property FundsPercentageNotValid() As String
            Get
                Return ResourceManager.GetString("FundsPercentageNotValid", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Could not set maturity date of {0}..
        '''</summary>
        Friend Shared ReadOnly Property InValidMaturityDate() As String
            Get
                Return ResourceManager.GetString("InValidMaturityDate", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Life Assured Name.
        '''</summary>
        Friend Shared ReadOnly Property LifeAssuredName() As String
            Get
                Return ResourceManager.GetString("LifeAssuredName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Enter a Fund you wish to purchase and a percentage. Please increase at least one fund to above or equal 20 percent if you exceed 100 percent..
        '''</summary>
        Friend Shared ReadOnly Property NoFundSelection() As String
            Get
                Return ResourceManager.GetString("NoFundSelection", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to This proposed insurance has been declined..
        '''</summary>
        Friend Shared ReadOnly Property OccupationDeclined() As String
            Get
                Return ResourceManager.GetString("OccupationDeclined", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Occupation Code has the LTD Coverage Age Selected, please contact Group for change of occupation.
        '''</summary>
        Friend Shared ReadOnly Property OccupationLtdCoverageAgeSelected() As String
            Get
                Return ResourceManager.GetString("OccupationLtdCoverageAgeSelected", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Single and Regular Premiums cannot Exceed the Maximum Single Premium which is {0} for this Occupation Class.
        '''</summary>
        Friend Shared ReadOnly Property RecalBenefitLimitFailure() As String
            Get
                Return ResourceManager.GetString("RecalBenefitLimitFailure", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Please select an occupation..
        '''</summary>
        Friend Shared ReadOnly Property SelectAnOccupation() As String
            Get
                Return ResourceManager.GetString("SelectAnOccupation", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Single Payment Beneficiary Members must have a Payment Mode of &apos;Single Payment&apos;, please select &apos;Single Payment&apos; as the Payment Mode..
        '''</summary>
        Friend Shared ReadOnly Property SinglePaymentModeMissing() As String
            Get
                Return ResourceManager.GetString("SinglePaymentModeMissing", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Single premiums should not be accepted for policies where regular premium payments have already been received. Adding a single premium to an improved plan should only be used where for some reason an increase to a member&apos;s benefit or a single premium top up has not already been added to their plan. Please speak to Team Lead for further guidance..
        '''</summary>
        Friend Shared ReadOnly Property SinglePremiumTopUpWarning() As String
            Get
                Return ResourceManager.GetString("SinglePremiumTopUpWarning", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to This proposed insurance has been deferred for further underwriting..
        '''</summary>
        Friend Shared ReadOnly Property FENTATIAWarning() As String
            Get
                Return ResourceManager.GetString("FENTATIAWarning", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Value cannot be less than {0}.
        '''</summary>
        Friend Shared ReadOnly Property ValueBelowMinimum() As String
            Get
                Return ResourceManager.GetString("ValueBelowMinimum", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Value must be greater than or equal to 100..
        '''</summary>
        Friend Shared ReadOnly Property ValueBelowMinimum100() As String
            Get
                Return ResourceManager.GetString("ValueBelowMinimum100", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to {0} is invalid value..
        '''</summary>
        Friend Shared ReadOnly Property ValueOutOfRange() As String
            Get
                Return ResourceManager.GetString("ValueOutOfRange", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
