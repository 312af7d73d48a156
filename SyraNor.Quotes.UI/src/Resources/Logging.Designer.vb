Namespace Resources

    ''' <summary>
    ''' Folder and texts of the error log that HandleException writes.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Logging

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New
        End Sub

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.UI.Logging", GetType(Logging).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property SyraNorLoggingFolder() As String
            Get
                Return ResourceManager.GetString("SyraNorLoggingFolder", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ErrorMessage() As String
            Get
                Return ResourceManager.GetString("ErrorMessage", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LogFileMessage() As String
            Get
                Return ResourceManager.GetString("LogFileMessage", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DateTimeHeader() As String
            Get
                Return ResourceManager.GetString("DateTimeHeader", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MessageHeader() As String
            Get
                Return ResourceManager.GetString("MessageHeader", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SourceHeader() As String
            Get
                Return ResourceManager.GetString("SourceHeader", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CallStackHeader() As String
            Get
                Return ResourceManager.GetString("CallStackHeader", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
