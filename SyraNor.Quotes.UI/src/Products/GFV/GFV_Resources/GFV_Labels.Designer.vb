Namespace Products.GFV.GFV_Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Class GFV_Labels
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.UI.GFV_Labels", GetType(GFV_Labels).Assembly)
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
        
        Friend Shared ReadOnly Property DefaultOccupationIndex() As String
            Get
                Return ResourceManager.GetString("DefaultOccupationIndex", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DefaultOccupationString() As String
            Get
                Return ResourceManager.GetString("DefaultOccupationString", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property fmeExtraOptions() As String
            Get
                Return ResourceManager.GetString("fmeExtraOptions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property fmeGFVRatedResult1() As String
            Get
                Return ResourceManager.GetString("fmeGFVRatedResult1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property fmeGFVRatedResult2() As String
            Get
                Return ResourceManager.GetString("fmeGFVRatedResult2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property fmeGFVResult() As String
            Get
                Return ResourceManager.GetString("fmeGFVResult", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCI() As String
            Get
                Return ResourceManager.GetString("lblCI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblLTC() As String
            Get
                Return ResourceManager.GetString("lblLTC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Student() As String
            Get
                Return ResourceManager.GetString("Student", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
