Option Strict On
Option Explicit On

Namespace Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Databases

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.UI.Databases", GetType(Databases).Assembly)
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
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized string similar to C:\SyraNorData&gt;.
        '''</summary>
        Friend Shared ReadOnly Property SyraNorDataFolder() As String
            Get
                Return ResourceManager.GetString("SyraNorDataFolder", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to QDD_MASTER.
        '''</summary>
        Friend Shared ReadOnly Property QuotesDatabase() As String
            Get
                Return ResourceManager.GetString("QuotesDatabase", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to RDD_MASTER.
        '''</summary>
        Friend Shared ReadOnly Property RatesDatabase() As String
            Get
                Return ResourceManager.GetString("RatesDatabase", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to PASSWORD_PLACEHOLDER.
        '''</summary>
        Friend Shared ReadOnly Property RatesDatabase_PWD() As String
            Get
                Return ResourceManager.GetString("RatesDatabase_PWD", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to RESDD_MASTER.
        '''</summary>
        Friend Shared ReadOnly Property ResourcesDatabase() As String
            Get
                Return ResourceManager.GetString("ResourcesDatabase", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to PASSWORD_PLACEHOLDER.
        '''</summary>
        Friend Shared ReadOnly Property ResourcesDatabase_PWD() As String
            Get
                Return ResourceManager.GetString("ResourcesDatabase_PWD", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
