Option Strict On
Option Explicit On


Namespace RTF
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class RichTextFileNames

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.UI.RichTextFileNames", GetType(RichTextFileNames).Assembly)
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

        '''<summary>
        '''  Looks up a localized string similar to BenefitsNotes.rtf.
        '''</summary>
        Friend Shared ReadOnly Property BenefitBase() As String
            Get
                Return ResourceManager.GetString("BenefitBase", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to WithoutPrejudiceInfo.rft.
        '''</summary>
        Friend Shared ReadOnly Property BenefitWOPinfo() As String
            Get
                Return ResourceManager.GetString("BenefitWOPinfo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to BusinessEducation.rtf.
        '''</summary>
        Friend Shared ReadOnly Property BUSEducation() As String
            Get
                Return ResourceManager.GetString("BUSEducation", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to MaximimumAgeOfCover.rtf.
        '''</summary>
        Friend Shared ReadOnly Property BUSMaxAgeOfCover() As String
            Get
                Return ResourceManager.GetString("BUSMaxAgeOfCover", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to BusinessOccupation.rtf.
        '''</summary>
        Friend Shared ReadOnly Property BUSOccupation() As String
            Get
                Return ResourceManager.GetString("BUSOccupation", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to .
        '''</summary>
        Friend Shared ReadOnly Property CriticalIllnessInfo() As String
            Get
                Return ResourceManager.GetString("CriticalIllnessInfo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to .
        '''</summary>
        Friend Shared ReadOnly Property FKP_Funds() As String
            Get
                Return ResourceManager.GetString("FKP_Funds", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to .
        '''</summary>
        Friend Shared ReadOnly Property GenWopinfo() As String
            Get
                Return ResourceManager.GetString("GenWopinfo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to .
        '''</summary>
        Friend Shared ReadOnly Property GNP_Funds() As String
            Get
                Return ResourceManager.GetString("GNP_Funds", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to .
        '''</summary>
        Friend Shared ReadOnly Property GNR_Funds() As String
            Get
                Return ResourceManager.GetString("GNR_Funds", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Motorcyclist.rtf.
        '''</summary>
        Friend Shared ReadOnly Property Motorcyclist() As String
            Get
                Return ResourceManager.GetString("Motorcyclist", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to NonSmoker.rtf.
        '''</summary>
        Friend Shared ReadOnly Property NonSmoker() As String
            Get
                Return ResourceManager.GetString("NonSmoker", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Occupation.rtf.
        '''</summary>
        Friend Shared ReadOnly Property Occupation() As String
            Get
                Return ResourceManager.GetString("Occupation", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to PostClaimEscalation.rtf.
        '''</summary>
        Friend Shared ReadOnly Property PostClaimEscalation() As String
            Get
                Return ResourceManager.GetString("PostClaimEscalation", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to PreClaimIndexation.rtf.
        '''</summary>
        Friend Shared ReadOnly Property PreClaimIndexation() As String
            Get
                Return ResourceManager.GetString("PreClaimIndexation", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to RLSApplication.rtf.
        '''</summary>
        Friend Shared ReadOnly Property RLSApplication() As String
            Get
                Return ResourceManager.GetString("RLSApplication", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to RLSOptions.rtf.
        '''</summary>
        Friend Shared ReadOnly Property RLSOptions() As String
            Get
                Return ResourceManager.GetString("RLSOptions", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TermInfo.rtf.
        '''</summary>
        Friend Shared ReadOnly Property Terminfo() As String
            Get
                Return ResourceManager.GetString("Terminfo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to WithPrejudiceInfo.rtf.
        '''</summary>
        Friend Shared ReadOnly Property Wopinfo() As String
            Get
                Return ResourceManager.GetString("Wopinfo", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
