Imports System.Xml
Imports System.Net
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Imports SyraNor.Quotes.UI.Resources

Namespace LANSettings
''' <summary>
''' The form reads and writes proxy settings in one XML file. Load fills the fields from that file,
''' and OK writes them back, with the password stored in protected form.
''' </summary>
Public Class frmLANSettings

    Private ReadOnly Property ConfigFolder() As String
        Get
            ' The folder is the machine-wide application data folder, so every Windows user on the
            ' machine reads and writes the same file.
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), Configuration.SyraNorConfigFolder)
        End Get
    End Property

    Private ReadOnly Property LANConfigFile() As String
        Get
            Return Configuration.ProxySettingsXML
        End Get
    End Property

    ''' <summary>
    ''' Field initializers run before the constructor body. This one reads only the two
    ''' Configuration values, so the path is fixed once for each form instance.
    ''' </summary>
    Private configXML As String = Path.Combine(ConfigFolder, LANConfigFile)

    ''' <summary>
    ''' The file is read again on every call; nothing is cached between calls.
    ''' </summary>
    Public Function GetProxySettings() As ProxySettings

        Dim _proxySettings As New ProxySettings

        ' With no file, the new ProxySettings is returned without any field set from XML.
        If File.Exists(configXML) Then
            Dim _xmlDoc As XmlDocument = New XmlDocument
            ' With no resolver, XmlDocument does not fetch external resources that the file refers
            ' to.
            _xmlDoc.XmlResolver = Nothing
            _xmlDoc.Load(configXML)

            ' Each value comes from the first element with that name anywhere in the file. If the
            ' element is missing, index 0 gives Nothing, and reading its text throws.
            Dim _useProxy As XmlNodeList = _xmlDoc.GetElementsByTagName("UseProxy")
            ' The upper-cased text must be exactly TRUE. "true" and "True" both give True, while
            ' "1" or "yes" give False. InnerXml is compared, so any markup inside the element
            ' would fail the match.
            _proxySettings.IsProxyServer = CType(IIf(CType(_useProxy(0).InnerXml.ToUpper, String) = "TRUE", True, False), Boolean)

            Dim _proxyIP As XmlNodeList = _xmlDoc.GetElementsByTagName("ProxyIP")
            _proxySettings.ProxyIP = _proxyIP(0).InnerText

            Dim _proxyPort As XmlNodeList = _xmlDoc.GetElementsByTagName("ProxyPort")
            _proxySettings.ProxyPort = _proxyPort(0).InnerText

            Dim _proxyUser As XmlNodeList = _xmlDoc.GetElementsByTagName("ProxyUser")
            _proxySettings.ProxyUser = _proxyUser(0).InnerText

            ' The password is kept protected for the Windows user who saved it. A value that does not
            ' unprotect (saved in clear before, or by another user) is read as it stands.
            Dim _proxyPassword As XmlNodeList = _xmlDoc.GetElementsByTagName("ProxyPassword")
            Try
                ' This reverses ProtectPassword: Base64 to bytes, unprotect with the current
                ' user's key and no entropy, then UTF-8 to text.
                _proxySettings.ProxyPassword = Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(_proxyPassword(0).InnerText), Nothing, DataProtectionScope.CurrentUser))
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is CryptographicException
                _proxySettings.ProxyPassword = _proxyPassword(0).InnerText
            End Try

        End If
        Return _proxySettings
    End Function

    Public Sub UpdateProxySettings(ByVal proxySettings As ProxySettings)

        ' A missing file is created only when the proxy is turned on. Saving with the proxy off
        ' and no file writes nothing.
        If Not File.Exists(configXML) Then
            If proxySettings.IsProxyServer Then
                ' CreateDirectory also creates any missing parent folders.
                If Not Directory.Exists(ConfigFolder) Then Directory.CreateDirectory(ConfigFolder)
                CreateProxySettingsXML(proxySettings)
            End If
        Else
            ' An existing file is always rewritten, even with the proxy off. In that case the
            ' fields were cleared by chkProxyServer_CheckedChanged, so empty IP, port and user are
            ' stored.
            UpdateProxySettingsXML(proxySettings)
        End If

    End Sub

    Private Sub LoadProxySettings()
        Dim proxySettings As ProxySettings = GetProxySettings()
        ' Setting Checked may raise CheckedChanged, which clears the boxes when the box is
        ' unchecked. The texts are filled afterwards, so the loaded values survive.
        chkProxyServer.Checked = proxySettings.IsProxyServer
        ' Filling the IP and then the port runs their TextChanged handlers whenever the text
        ' changes, so OK ends up enabled only if both are non-empty.
        txtProxyIP.Text = proxySettings.ProxyIP
        txtProxyPort.Text = proxySettings.ProxyPort
        txtUsername.Text = proxySettings.ProxyUser
        txtPassword.Text = proxySettings.ProxyPassword
    End Sub

    Private Sub CreateProxySettingsXML(ByVal proxySettings As ProxySettings)

        Dim config As XmlWriterSettings = New XmlWriterSettings
        config.Indent = True
        ' XmlWriter.Create replaces any existing file, and Using closes the writer so the file is
        ' complete on disk.
        Using xmlWrite As XmlWriter = XmlWriter.Create(configXML, config)

            With xmlWrite
                .WriteStartDocument()
                .WriteStartElement("ProxySettings")
                ' The flag is written in lower case. GetProxySettings upper-cases it before
                ' comparing, so the value read back matches.
                .WriteElementString("UseProxy", IIf(proxySettings.IsProxyServer, "true", "false").ToString)
                .WriteElementString("ProxyIP", proxySettings.ProxyIP)
                .WriteElementString("ProxyPort", proxySettings.ProxyPort)
                .WriteElementString("ProxyUser", proxySettings.ProxyUser)
                .WriteElementString("ProxyPassword", ProtectPassword(proxySettings.ProxyPassword))
                .WriteEndElement()
                .WriteEndDocument()
            End With
        End Using
    End Sub

    ''' <summary>The password as it is stored: protected for the current Windows user, in Base64.</summary>
    Private Shared Function ProtectPassword(ByVal password As String) As String
        ' The bytes are protected with no entropy and CurrentUser scope. GetProxySettings must
        ' unprotect with the same entropy and scope, and only the same Windows user can do so. An
        ' empty password still yields a non-empty Base64 value.
        Return Convert.ToBase64String(ProtectedData.Protect(Encoding.UTF8.GetBytes(password), Nothing, DataProtectionScope.CurrentUser))
    End Function

    Private Sub UpdateProxySettingsXML(ByVal proxySettings As ProxySettings)
        Dim _xmlDoc As XmlDocument = New XmlDocument
        _xmlDoc.XmlResolver = Nothing
        ' The existing file must contain all five elements. A missing one gives Nothing at index
        ' 0, and setting its text throws.
        _xmlDoc.Load(configXML)

        Dim _useProxy As XmlNodeList = _xmlDoc.GetElementsByTagName("UseProxy")
        _useProxy(0).InnerText = IIf(proxySettings.IsProxyServer, "true", "false").ToString

        Dim _proxyIP As XmlNodeList = _xmlDoc.GetElementsByTagName("ProxyIP")
        _proxyIP(0).InnerText = proxySettings.ProxyIP

        Dim _proxyPort As XmlNodeList = _xmlDoc.GetElementsByTagName("ProxyPort")
        _proxyPort(0).InnerText = proxySettings.ProxyPort

        Dim _proxyUser As XmlNodeList = _xmlDoc.GetElementsByTagName("ProxyUser")
        _proxyUser(0).InnerText = proxySettings.ProxyUser

        Dim _proxyPassword As XmlNodeList = _xmlDoc.GetElementsByTagName("ProxyPassword")
        _proxyPassword(0).InnerText = ProtectPassword(proxySettings.ProxyPassword)

        ' Save overwrites the whole file, keeping any other content that was loaded with it.
        _xmlDoc.Save(configXML)
    End Sub

    ''' <summary>
    ''' Gestaltet die Verbindungssettings Felder beim Proxyserver setzen
    ''' </summary>
    ''' <param name="enable"></param>
    Private Sub EnableControls(ByVal enable As Boolean)

        txtProxyIP.Enabled = enable
        txtProxyPort.Enabled = enable
        txtUsername.Enabled = enable
        txtPassword.Enabled = enable
        ' OK is set to the opposite of the fields. It is disabled while the proxy fields are
        ' enabled, until the IP and port TextChanged handlers turn it back on.
        cmdOk.Enabled = Not enable


    End Sub

    Private Sub ClearControls()

        ' Clearing the IP and port raises their TextChanged handlers, which disable OK.
        ' EnableControls runs after this and sets OK again.
        txtProxyIP.Text = String.Empty
        txtProxyPort.Text = String.Empty
        txtUsername.Text = String.Empty
        txtPassword.Text = String.Empty

    End Sub

    Private Sub LoadDefaultProxySettings()
        Dim part As HttpWebRequest = CType(HttpWebRequest.Create("http://www.google.com"), HttpWebRequest)
        part.Proxy = WebRequest.GetSystemWebProxy()
        part.Proxy.Credentials = CredentialCache.DefaultCredentials
        Dim getRes As HttpWebResponse = CType(part.GetResponse, HttpWebResponse)
        Dim sr As New StreamReader(getRes.GetResponseStream)
        Dim cu As New Uri("http://www.google.com")
        Dim ur As Uri = part.Proxy.GetProxy(cu)

        If Not String.IsNullOrEmpty(ur.Host) Then
            chkProxyServer.Checked = True
            txtProxyIP.Text = ur.Host
            txtProxyPort.Text = ur.Port.ToString
        End If

    End Sub
    Private Sub frmLANSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Populate the fields from xml
        LoadProxySettings()

    End Sub
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' The values are stored exactly as typed, with the port kept as text.
        Dim proxySettings As New ProxySettings
        proxySettings.IsProxyServer = chkProxyServer.Checked
        proxySettings.ProxyIP = txtProxyIP.Text
        proxySettings.ProxyPort = txtProxyPort.Text
        proxySettings.ProxyUser = txtUsername.Text
        proxySettings.ProxyPassword = txtPassword.Text

        UpdateProxySettings(proxySettings)

        Me.Close()

    End Sub
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub chkProxyServer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkProxyServer.CheckedChanged
        ' Unchecking clears all four boxes, and then EnableControls(False) enables OK. Saving at
        ' that point writes the off flag with empty fields, and an existing file is updated to
        ' match.
        If chkProxyServer.Checked = False Then
            ClearControls()
        End If
        EnableControls(chkProxyServer.Checked)
    End Sub

    Private Sub txtProxyPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProxyPort.KeyPress
        ' Only digits and backspace (character code 8) get through, and every other key is marked
        ' handled and dropped. Char.IsDigit also accepts digits from other scripts.
        If Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtProxyIP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProxyIP.TextChanged
        ' Editing the IP checks only the IP, while editing the port checks both, so OK's state
        ' comes from whichever box changed last.
        cmdOk.Enabled = CType(IIf(Not String.IsNullOrEmpty(txtProxyIP.Text), True, False), Boolean)
    End Sub

    Private Sub txtProxyPort_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProxyPort.TextChanged
        cmdOk.Enabled = CType(IIf(Not String.IsNullOrEmpty(txtProxyIP.Text) AndAlso Not String.IsNullOrEmpty(txtProxyPort.Text), True, False), Boolean)

    End Sub

    Private Sub pbNetwork_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbNetwork.DoubleClick

    End Sub
End Class
End Namespace
