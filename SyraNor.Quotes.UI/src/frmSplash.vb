''' <summary>
''' Shows a splash form that puts the application version in a label and centers the logo picture
''' horizontally within the form.
''' </summary>
Friend Class frmSplash
    Inherits System.Windows.Forms.Form

    Private Sub frmSplash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim mode As String
        mode = GetAppMode()

        lblVersion.Text = GetApplicationVersion()
        ' Centering subtracts the picture width from the form width and halves it, so a 400-wide
        ' form with a 100-wide picture gives Left = 150.
        picSyraNor.Left = CDbl((Me.Width - picSyraNor.Width) / 2)

    End Sub

End Class
