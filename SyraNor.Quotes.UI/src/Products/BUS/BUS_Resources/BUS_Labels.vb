' Gives typed, read-only access to premium-frequency label strings held in an embedded resource
' set. Every label property looks up its key through one shared ResourceManager, using whatever
' Culture was last set.
Namespace Products.BUS.BUS_Resources

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend Class BUS_Labels

    ''' <summary>
    ''' Created lazily on the first read of ResourceManager and reused by every lookup afterwards.
    ''' </summary>
    Private Shared resourceMan As Global.System.Resources.ResourceManager

    ''' <summary>
    ''' While this is Nothing, GetString falls back to the current UI culture.
    ''' </summary>
    Private Shared resourceCulture As Global.System.Globalization.CultureInfo

    Friend Sub New()
        MyBase.New()
    End Sub

    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                ' The base name must match the embedded resource's name in this assembly, or
                ' lookups throw at run time.
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.UI.BUS_Labels", GetType(BUS_Labels).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property

    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set(ByVal value As Global.System.Globalization.CultureInfo)
            ' Setting it changes the language of every label property, since all of them read this
            ' one field.
            resourceCulture = value
        End Set
    End Property

    Friend Shared ReadOnly Property HalfyearlyPremium() As String
        Get
            ' Returns Nothing if the key is absent from the resource set and its fallbacks.
            Return ResourceManager.GetString("HalfyearlyPremium", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property MonthlyPremium() As String
        Get
            Return ResourceManager.GetString("MonthlyPremium", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property QuarterlyPremium() As String
        Get
            Return ResourceManager.GetString("QuarterlyPremium", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property YearlyPremium() As String
        Get
            Return ResourceManager.GetString("YearlyPremium", resourceCulture)
        End Get
    End Property
End Class

End Namespace
