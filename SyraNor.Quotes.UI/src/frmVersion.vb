''' <summary>
''' Fills an About-style form when it loads: it localizes the form, centers the logo, then fills
''' labels with the product version, a build date from the executable's file timestamp, a fixed
''' release month, three database version numbers and one stored configuration setting. The OK
''' button closes the form.
''' </summary>
Friend Class frmVersion
Inherits System.Windows.Forms.Form

    Private _WEBDOCSPARAMKEY_ As String = "WEBDOCSLASTCHECKED"

	Private Function GetBuildDate() As String
		Dim appPath As String

		appPath = Application.ExecutablePath()
		' FileDateTime gives the executable's last-modified time, so this "build date" changes if
		' the file is copied or touched. It is formatted day-first, for example 05/03/2021.
		GetBuildDate = FileDateTime(appPath).ToString("dd/MM/yyyy")

	End Function

	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		Me.Close()

	End Sub

	Private Sub frmVersion_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Localize(Me)
        Me.CLPicture.Left = Me.Width / 2 - CLPicture.Width / 2
        Me.LblVersionNo.Text = "Version : " & Application.ProductVersion
        Me.LblBuildInfo.Text = "Build Date (erstellt am) : " & GetBuildDate()
        Me.lblRelease.Text = "Release Date (Veröffentlichung) : 01/2020"
        Me.lblQuotesInfo.Text = "Quotes Version (Angebotsversion): " & GetQuotesDBVersionNo()
        Me.LblResourceInfo.Text = "Resource Version (Ressourcen-Version): " & GetResourceDBVersionNo()
        Me.lblRatesInfo.Text = "Rates Version (Tarifversion): " & GetRatesDBVersionNo()

        ' The configuration value is shown exactly as it was stored, with no date formatting.
        Me.lblDocDate.Text = "Documents Date: " & GetQuotesDBConfigSetting(_WEBDOCSPARAMKEY_)

    End Sub
End Class
