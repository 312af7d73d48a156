' Gives typed access to the resources embedded in this assembly. The ResourceManager property
' builds one manager for the "SyraNor.Quotes.UI.Resources" set on first use and caches it. Culture
' holds an optional culture override. bmpNEWLOGO reads its bitmap through that manager, using the
' override.
Imports SyraNor.Quotes.UI.Products.BUS
Imports SyraNor.Quotes.UI.Printing
Imports SyraNor.Quotes.UI.Dialogs
Imports SyraNor.Quotes.UI.LANSettings
Imports System.Drawing.Printing
Imports SyraNor.Quotes.UI.Products.SKV
Imports SyraNor.Quotes.UI.Products.FKP
Imports SyraNor.Quotes.UI.Products.GIR
Imports SyraNor.Quotes.UI.Products.GFV
Imports SyraNor.Quotes.UI.Products.GNB
Imports SyraNor.Quotes.UI.Products.GNP
Imports SyraNor.Quotes.UI.Products.GNR
Imports SyraNor.Quotes.UI.Products.RLS

Namespace My.Resources
''' <summary>
''' HideModuleName keeps the module name out of member lists, so members read as
''' My.Resources.bmpNEWLOGO.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
Friend Module Resources

    ''' <summary>
    ''' Stays Nothing until ResourceManager is first read, then holds the shared instance.
    ''' </summary>
    Private resourceMan As Global.System.Resources.ResourceManager

    ''' <summary>
    ''' Nothing means lookups use the current thread's CurrentUICulture.
    ''' </summary>
    Private resourceCulture As Global.System.Globalization.CultureInfo

    ''' <summary>
    '''    Returns the cached ResourceManager instance used by this class.
    ''' </summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            ' Only the first call creates the manager; later calls reuse the cached one.
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.UI.Resources", GetType(Resources).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property

    ''' <summary>
    '''    Overrides the current thread's CurrentUICulture property for all
    '''    resource lookups using this strongly typed resource class.
    ''' </summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set(ByVal value As Global.System.Globalization.CultureInfo)
            resourceCulture = value
        End Set
    End Property

    ''' <summary>
    '''    Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property bmpNEWLOGO() As System.Drawing.Bitmap
        Get
            ' GetObject returns Nothing when the resource is absent.
            Dim obj As Object = ResourceManager.GetObject("bmpNEWLOGO", resourceCulture)
            ' A resource of another type makes CType throw InvalidCastException.
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property
End Module
End Namespace
