Option Strict On
Option Explicit On

Imports System

Namespace BUS
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
	<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
	 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
	 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
Friend Class BUS_Messages
		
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
					Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.TalriLia.BUS_Messages", GetType(BUS_Messages).Assembly)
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
		
		Friend Shared ReadOnly Property AgeLessThanOccupationMaxAge() As String
			Get
				Return ResourceManager.GetString("AgeLessThanOccupationMaxAge", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property BenefitTooLarge() As String
			Get
				Return ResourceManager.GetString("BenefitTooLarge", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property BenefitTooSmall() As String
			Get
				Return ResourceManager.GetString("BenefitTooSmall", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property DateIsInvalid() As String
			Get
				Return ResourceManager.GetString("DateIsInvalid", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property DOBPastStartDate() As String
			Get
				Return ResourceManager.GetString("DOBPastStartDate", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property FutureDateOfBirth() As String
			Get
				Return ResourceManager.GetString("FutureDateOfBirth", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property LoadingPercentInvalid() As String
			Get
				Return ResourceManager.GetString("LoadingPercentInvalid", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property LoadingPerMilleInvalid() As String
			Get
				Return ResourceManager.GetString("LoadingPerMilleInvalid", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property MaxAgeSurpassed() As String
			Get
				Return ResourceManager.GetString("MaxAgeSurpassed", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property MinAgeNotMet() As String
			Get
				Return ResourceManager.GetString("MinAgeNotMet", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property OccupationDeclined() As String
			Get
				Return ResourceManager.GetString("OccupationDeclined", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property PremiumTooLarge() As String
			Get
				Return ResourceManager.GetString("PremiumTooLarge", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property PremiumTooLarge_Fail() As String
			Get
				Return ResourceManager.GetString("PremiumTooLarge_Fail", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property PremiumTooSmall() As String
			Get
				Return ResourceManager.GetString("PremiumTooSmall", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property PremiumTooSmall_Fail() As String
			Get
				Return ResourceManager.GetString("PremiumTooSmall_Fail", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property SelectAnOccupation() As String
			Get
				Return ResourceManager.GetString("SelectAnOccupation", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property StartDateIsInvalid() As String
			Get
				Return ResourceManager.GetString("StartDateIsInvalid", resourceCulture)
			End Get
		End Property
	End Class
End Namespace
