Option Strict On
Option Explicit On

Imports SyraNor.Quotes.BelveRa.Products
Imports System

Namespace Global.SyraNor.Quotes.BelveRa.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Class ReportStrings
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.BelveRa.ReportStrings", GetType(ReportStrings).Assembly)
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
        
        Friend Shared ReadOnly Property AcademicDegree() As String
            Get
                Return ResourceManager.GetString("AcademicDegree", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BBGRateText() As String
            Get
                Return ResourceManager.GetString("BBGRateText", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DefaultString() As String
            Get
                Return ResourceManager.GetString("DefaultString", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Female() As String
            Get
                Return ResourceManager.GetString("Female", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Frau() As String
            Get
                Return ResourceManager.GetString("Frau", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Herr() As String
            Get
                Return ResourceManager.GetString("Herr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Ja() As String
            Get
                Return ResourceManager.GetString("Ja", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Keine() As String
            Get
                Return ResourceManager.GetString("Keine", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Lebenslange() As String
            Get
                Return ResourceManager.GetString("Lebenslange", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LongReport() As String
            Get
                Return ResourceManager.GetString("LongReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Male() As String
            Get
                Return ResourceManager.GetString("Male", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Month() As String
            Get
                Return ResourceManager.GetString("Month", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Months() As String
            Get
                Return ResourceManager.GetString("Months", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Nein() As String
            Get
                Return ResourceManager.GetString("Nein", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NOK() As String
            Get
                Return ResourceManager.GetString("NOK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NonSmokerString() As String
            Get
                Return ResourceManager.GetString("NonSmokerString", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NotAgreed() As String
            Get
                Return ResourceManager.GetString("NotAgreed", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoTraining() As String
            Get
                Return ResourceManager.GetString("NoTraining", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NotRequired() As String
            Get
                Return ResourceManager.GetString("NotRequired", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NotSpecified() As String
            Get
                Return ResourceManager.GetString("NotSpecified", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NV() As String
            Get
                Return ResourceManager.GetString("NV", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OccupationalTraining() As String
            Get
                Return ResourceManager.GetString("OccupationalTraining", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OK() As String
            Get
                Return ResourceManager.GetString("OK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PerAnnum() As String
            Get
                Return ResourceManager.GetString("PerAnnum", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Percent0() As String
            Get
                Return ResourceManager.GetString("Percent0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Percent1() As String
            Get
                Return ResourceManager.GetString("Percent1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Percent3() As String
            Get
                Return ResourceManager.GetString("Percent3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PremiumFreqHalfYearly() As String
            Get
                Return ResourceManager.GetString("PremiumFreqHalfYearly", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PremiumFreqHalfYearlyLabel() As String
            Get
                Return ResourceManager.GetString("PremiumFreqHalfYearlyLabel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PremiumFreqMonthly() As String
            Get
                Return ResourceManager.GetString("PremiumFreqMonthly", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PremiumFreqMonthlyLabel() As String
            Get
                Return ResourceManager.GetString("PremiumFreqMonthlyLabel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PremiumFreqQuarterly() As String
            Get
                Return ResourceManager.GetString("PremiumFreqQuarterly", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PremiumFreqQuarterlyLabel() As String
            Get
                Return ResourceManager.GetString("PremiumFreqQuarterlyLabel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PremiumFreqYearly() As String
            Get
                Return ResourceManager.GetString("PremiumFreqYearly", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PremiumFreqYearlyLabel() As String
            Get
                Return ResourceManager.GetString("PremiumFreqYearlyLabel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReleaseDate() As String
            Get
                Return ResourceManager.GetString("ReleaseDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ShortReport() As String
            Get
                Return ResourceManager.GetString("ShortReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SmokerString() As String
            Get
                Return ResourceManager.GetString("SmokerString", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Student() As String
            Get
                Return ResourceManager.GetString("Student", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Tradesman() As String
            Get
                Return ResourceManager.GetString("Tradesman", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Years() As String
            Get
                Return ResourceManager.GetString("Years", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Yes() As String
            Get
                Return ResourceManager.GetString("Yes", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
