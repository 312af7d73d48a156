Option Strict On
Option Explicit On

Imports System

Namespace RLS
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class RLS_Messages
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.TalriLia.RLS_Messages", GetType(RLS_Messages).Assembly)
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
        '''  Looks up a localized string similar to The Policy-holder is older than age 69.
        '''</summary>
        Friend Shared ReadOnly Property AgeAtCommcementOver69() As String
            Get
                Return ResourceManager.GetString("AgeAtCommcementOver69", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The Policy-holder is younger than age 18.
        '''</summary>
        Friend Shared ReadOnly Property AgeAtCommcementUnder18() As String
            Get
                Return ResourceManager.GetString("AgeAtCommcementUnder18", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The date is invalid.
        '''</summary>
        Friend Shared ReadOnly Property DateIsInvalid() As String
            Get
                Return ResourceManager.GetString("DateIsInvalid", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The Date of Birth is after the Policy Start Date.
        '''</summary>
        Friend Shared ReadOnly Property DOBAfterPolicyStartDate() As String
            Get
                Return ResourceManager.GetString("DOBAfterPolicyStartDate", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The Date of Birth is after today.
        '''</summary>
        Friend Shared ReadOnly Property DOBAfterToday() As String
            Get
                Return ResourceManager.GetString("DOBAfterToday", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The Policy Cover Amount is above the higher limit.
        '''</summary>
        Friend Shared ReadOnly Property LifeCoverAmountAboveHigherLimit() As String
            Get
                Return ResourceManager.GetString("LifeCoverAmountAboveHigherLimit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The Policy Cover Amount is below the lower limit.
        '''</summary>
        Friend Shared ReadOnly Property LifeCoverAmountBelowLowerLimit() As String
            Get
                Return ResourceManager.GetString("LifeCoverAmountBelowLowerLimit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The Option Cover Amount is above than the higher limit.
        '''</summary>
        Friend Shared ReadOnly Property LifeCoverAmountOutputAboveHigherLimit() As String
            Get
                Return ResourceManager.GetString("LifeCoverAmountOutputAboveHigherLimit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The Option Life Cover Amount is above the higher limit.
        '''</summary>
        Friend Shared ReadOnly Property LifeCoverAmountOutputAboveHigherLimit_Fail() As String
            Get
                Return ResourceManager.GetString("LifeCoverAmountOutputAboveHigherLimit_Fail", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The Option Cover Amount is below than the lower limit.
        '''</summary>
        Friend Shared ReadOnly Property LifeCoverAmountOutputBelowLowerLimit() As String
            Get
                Return ResourceManager.GetString("LifeCoverAmountOutputBelowLowerLimit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The Option Cover Amount is below the lower limit.
        '''</summary>
        Friend Shared ReadOnly Property LifeCoverAmountOutputBelowLowerLimit_Fail() As String
            Get
                Return ResourceManager.GetString("LifeCoverAmountOutputBelowLowerLimit_Fail", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The Protection Cover Ratio is outside the allowed limits for this product.
        '''</summary>
        Friend Shared ReadOnly Property LifeCoverRatioOutsideLimits() As String
            Get
                Return ResourceManager.GetString("LifeCoverRatioOutsideLimits", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The Commencement date needs to be today or later.
        '''</summary>
        Friend Shared ReadOnly Property PolicyStartDateOutsideLimits() As String
            Get
                Return ResourceManager.GetString("PolicyStartDateOutsideLimits", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The Amount Paid is below the lower limit.
        '''</summary>
        Friend Shared ReadOnly Property PremiumBelowLowerLimit() As String
            Get
                Return ResourceManager.GetString("PremiumBelowLowerLimit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The Amount Paid is below the lower limit.
        '''</summary>
        Friend Shared ReadOnly Property PremiumBelowLowerLimit_Fail() As String
            Get
                Return ResourceManager.GetString("PremiumBelowLowerLimit_Fail", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The Amount Paid is outside the allowed limits for this product.
        '''</summary>
        Friend Shared ReadOnly Property PremiumOutsideLimits() As String
            Get
                Return ResourceManager.GetString("PremiumOutsideLimits", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The Ratings Percent Amount is outside the allowed limits for this product.
        '''</summary>
        Friend Shared ReadOnly Property RatingsPercentOutsideLimits() As String
            Get
                Return ResourceManager.GetString("RatingsPercentOutsideLimits", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The Ratings Per Mille value is outside the allowed limits for this product.
        '''</summary>
        Friend Shared ReadOnly Property RatingsPerMilleOutsideLimits() As String
            Get
                Return ResourceManager.GetString("RatingsPerMilleOutsideLimits", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
